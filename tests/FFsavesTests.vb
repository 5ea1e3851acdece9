' Checks that FFsaves.ffSetSign reads the fixedformsign column that matches each
' EnumFixedFormSaves value for a given ffs_ffauto, and returns Nothing for a NULL column or a
' missing row. The constructor deletes the test keys 9101 and 9102 first, so each run inserts into
' an empty slot.
Imports garviLin.modEMRStructure

Public Class FFsavesTests
    Public Sub New()
        TestDb.Open()
        TestDb.Exec("DELETE FROM fixedformsign WHERE ffs_ffauto IN (9101, 9102)")
    End Sub

    <Fact>
    Public Sub EachSaveKindReadsItsOwnColumn()
        ' Each column gets a byte array of a different length and content, so reading the wrong
        ' column fails the equality check.
        TestDb.Exec("INSERT INTO fixedformsign (ffs_ffauto, ffs_insign, ffs_upsign, ffs_dcsign, ffs_sign5) VALUES (9101, @p0, @p1, @p2, @p3)",
                    New Byte() {1}, New Byte() {2, 2}, New Byte() {3, 3, 3}, New Byte() {5})
        Dim saves As IFFSaves = New FFsaves
        Assert.Equal(New Byte() {1}, saves.ffSetSign(9101, EnumFixedFormSaves.입력))
        Assert.Equal(New Byte() {2, 2}, saves.ffSetSign(9101, EnumFixedFormSaves.수정))
        Assert.Equal(New Byte() {3, 3, 3}, saves.ffSetSign(9101, EnumFixedFormSaves.삭제))
        Assert.Equal(New Byte() {5}, saves.ffSetSign(9101, EnumFixedFormSaves.의사))
    End Sub

    <Fact>
    Public Sub NullColumnOrMissingRowGivesNothing()
        TestDb.Exec("INSERT INTO fixedformsign (ffs_ffauto, ffs_insign) VALUES (9102, NULL)")
        Dim saves As New FFsaves
        Assert.Null(saves.ffSetSign(9102, EnumFixedFormSaves.입력))
        ' Key 9999 is never inserted, so this covers the missing-row case as opposed to the NULL
        ' column of 9102.
        Assert.Null(saves.ffSetSign(9999, EnumFixedFormSaves.입력))
    End Sub
End Class
