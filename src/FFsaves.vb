' Returns one stored signature as raw bytes for a fixed-form record, chosen by save kind.
' ffSetSign queries fixedformsign by ffs_ffauto through modCommon.My_SELECT, reads only the first
' returned row, and picks one of four blob columns. It returns Nothing when no row matches or the
' chosen column is null.
Imports pelnodexModCommon
Imports pelnodexModels

Public Class FFsaves
    Implements IFFSaves
    Public Function ffSetSign(Auto As Integer, Enums As EnumFixedFormSaves) As Byte() Implements IFFSaves.ffSetSign
        Dim rtnByte As Byte() = Nothing
        Dim InSql As String
        Dim InDt As DataTable = Nothing

        InSql = String.Format(" SELECT ffs_sign5, ffs_insign, ffs_upsign, ffs_dcsign FROM fixedformsign WHERE ffs_ffauto = {0} ", Auto)
        InDt = modCommon.My_SELECT(modCommon.DbConnection, InSql, modCommon.WSREC.DBDir)

        If InDt.Rows.Count <> 0 Then
            ' 입력 reads ffs_insign, 수정 reads ffs_upsign, 삭제 reads ffs_dcsign and 의사 reads
            ' ffs_sign5; any other enum value leaves rtnByte as Nothing.
            If Enums = EnumFixedFormSaves.입력 Then
                rtnByte = If(InDt.Rows(0)("ffs_insign") Is DBNull.Value, Nothing, DirectCast(InDt.Rows(0)("ffs_insign"), Byte()))
            ElseIf Enums = EnumFixedFormSaves.수정 Then
                rtnByte = If(InDt.Rows(0)("ffs_upsign") Is DBNull.Value, Nothing, DirectCast(InDt.Rows(0)("ffs_upsign"), Byte()))
            ElseIf Enums = EnumFixedFormSaves.삭제 Then
                rtnByte = If(InDt.Rows(0)("ffs_dcsign") Is DBNull.Value, Nothing, DirectCast(InDt.Rows(0)("ffs_dcsign"), Byte()))
            ElseIf Enums = EnumFixedFormSaves.의사 Then
                rtnByte = If(InDt.Rows(0)("ffs_sign5") Is DBNull.Value, Nothing, DirectCast(InDt.Rows(0)("ffs_sign5"), Byte()))
            End If
            Return rtnByte
        Else
            Return rtnByte
        End If

    End Function
End Class
