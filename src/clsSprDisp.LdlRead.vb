' Builds one emrLtcDrgListRecord from a single DataRow whose columns all start with "ldl". Text
' columns are trimmed, with DBNull turned into blanks, and coded columns go through CInt. The
' remaining columns are assigned as they are, and Option Strict Off lets the runtime convert them
' to each field's type. Along the way it fills Fibymd, Beginymd, End_, the question flags parsed
' from lineText and, when WSREC.Setup240 is "Y", the signature images through EMRSignRead. The
' caller gets a fully populated new record and the DataRow is only read.
Option Strict Off
Option Explicit On

Imports pelnodexModCommon

Partial Public Class clsSprDisp
#Region "낙상"
    ''' <summary>
    ''' Every column named below has to exist in dR's table, because the DataRow indexer throws for
    ''' an unknown column name, so changing the query means changing this list as well. The result
    ''' is returned by assigning it to the function name at the end.
    ''' </summary>
    Private Function ldlReadFromRs(ByVal dR As DataRow) As emrLtcDrgListRecord
        Dim infoValue As emrLtcDrgListRecord

        ' Initialize runs before any column is read, so any field that is set only conditionally
        ' later (the Pne, Sep and Hem flags and the signature images) keeps whatever value
        ' Initialize gave it.
        infoValue = New emrLtcDrgListRecord
        infoValue.Initialize()
        infoValue.Auto = dR("ldl_auto")
        ' Concatenating with "" turns a DBNull column into an empty string before Trim, so these
        ' text fields come out blank instead of failing on a null.
        infoValue.Version = Trim(dR("ldl_version") & "")
        infoValue.Saup = Trim(dR("ldl_saup") & "")
        infoValue.YoyangKiho = Trim(dR("ldl_yoyangkiho") & "")
        infoValue.Chart = Trim(dR("ldl_chart") & "")
        infoValue.Yuhyung = Trim(dR("ldl_yuhyung") & "")
        ' The column ldl_etc2 is read here as Fibymd and read again later into Etc2, so both
        ' fields start from the same stored value.
        infoValue.Fibymd = Trim(dR("ldl_etc2") & "")
        infoValue.Ibymd = Trim(dR("ldl_ibymd") & "")
        ' A blank Fibymd falls back to Ibymd. For example, an empty ldl_etc2 with ldl_ibymd
        ' "20200105" gives Fibymd "20200105".
        If Trim(infoValue.Fibymd) = "" Then
            infoValue.Fibymd = Trim(infoValue.Ibymd)
        End If

        infoValue.Startymd = Trim(dR("ldl_startymd") & "")
        infoValue.Jinchal = Trim(dR("ldl_jinchal") & "")
        infoValue.Index = Trim(dR("ldl_index") & "")
        infoValue.Change = Trim(dR("ldl_change") & "")
        infoValue.Beginymd = Trim(dR("ldl_beginymd") & "")
        infoValue.Ymd = Trim(dR("ldl_ymd") & "")
        ' A blank Beginymd is filled with the later of Startymd and Ymd. The values are compared
        ' as text, which gives date order only when both use the same fixed-width digit layout. If
        ' Startymd is blank and Ymd is not, Ymd is chosen.
        If Trim(infoValue.Beginymd) = "" Then
            If Trim(infoValue.Startymd) >= Trim(infoValue.Ymd) Then
                infoValue.Beginymd = infoValue.Startymd
            Else
                infoValue.Beginymd = infoValue.Ymd
            End If
        End If

        infoValue.Suname = Trim(dR("ldl_suname") & "")
        infoValue.Sex = Trim(dR("ldl_sex") & "")
        infoValue.Nai = Trim(dR("ldl_nai") & "")

        ' The stored value in ldljumin is passed through DecryptValue together with the
        ' ldl_enctype column, so the record holds the decrypted form. The encryption type is read
        ' from the same row and is not kept on the record.
        infoValue.Jumin = DecryptValue(Trim(dR("ldljumin") & ""), Trim(dR("ldl_enctype") & ""))

        infoValue.Byungsil = Trim(dR("ldl_byungsil") & "")
        infoValue.Gubun = Trim(dR("ldl_gubun") & "")
        infoValue.Stay = Trim(dR("ldl_stay") & "")
        infoValue.Career = Trim(dR("ldl_career") & "")
        ' Columns assigned without Trim or "& """ go straight to the field, and Option Strict Off
        ' converts them at run time to whatever type the field declares.
        infoValue.BPHigh = dR("ldl_bphigh")
        infoValue.BPLow = dR("ldl_bplow")
        ' CInt on the trimmed text raises an error when the text is blank or non-numeric, so a
        ' null or empty value in any of these CInt columns stops the whole read. The scores arrays
        ' are filled from index 1, and index 0 is never written here.
        infoValue.Section10Scores(1) = CInt(Trim(dR("ldl_a10_a") & ""))
        infoValue.Section10Scores(2) = CInt(Trim(dR("ldl_a10_b") & ""))
        infoValue.Section10Scores(3) = CInt(Trim(dR("ldl_a10_c") & ""))
        infoValue.Section10Scores(4) = CInt(Trim(dR("ldl_a10_d") & ""))
        infoValue.Section11Value = CInt(Trim(dR("ldl_a11") & ""))
        infoValue.Section12Value = CInt(Trim(dR("ldl_a12_a") & ""))
        infoValue.Section12Scores(1) = CInt(Trim(dR("ldl_a12_b1") & ""))
        infoValue.Section12Scores(2) = CInt(Trim(dR("ldl_a12_b2") & ""))
        infoValue.Section12Scores(3) = CInt(Trim(dR("ldl_a12_b3") & ""))
        infoValue.Section12Scores(4) = CInt(Trim(dR("ldl_a12_b4") & ""))
        infoValue.Section12Scores(5) = CInt(Trim(dR("ldl_a12_b5") & ""))
        infoValue.Section12Scores(6) = CInt(Trim(dR("ldl_a12_b6") & ""))
        infoValue.Section12Scores(7) = CInt(Trim(dR("ldl_a12_b7") & ""))
        infoValue.Section12Scores(8) = CInt(Trim(dR("ldl_a12_b8") & ""))
        infoValue.Section13Value = CInt(Trim(dR("ldl_a13") & ""))
        infoValue.Section14Scores(1) = CInt(Trim(dR("ldl_a14_a") & ""))
        infoValue.Section14Scores(2) = CInt(Trim(dR("ldl_a14_b") & ""))
        infoValue.Section14Scores(3) = CInt(Trim(dR("ldl_a14_c") & ""))
        infoValue.Section14Scores(4) = CInt(Trim(dR("ldl_a14_d") & ""))
        infoValue.Section14Scores(5) = CInt(Trim(dR("ldl_a14_e") & ""))
        infoValue.Section14Scores(6) = CInt(Trim(dR("ldl_a14_f") & ""))
        infoValue.Section14Scores(7) = CInt(Trim(dR("ldl_a14_g") & ""))
        ' Section B and C mix direct assignments, for flag or number columns, with trimmed text
        ' for the free-text answers.
        infoValue.SectionB1Value = dR("ldl_b1")
        infoValue.SectionB2Text = Trim(dR("ldl_b2") & "")
        infoValue.SectionC1Text = Trim(dR("ldl_c1") & "")
        infoValue.SectionC2Text = Trim(dR("ldl_c2") & "")
        infoValue.SectionC3Text = Trim(dR("ldl_c3") & "")
        infoValue.SectionC4Text = Trim(dR("ldl_c4") & "")
        infoValue.SectionC5Texts(1) = Trim(dR("ldl_c5_a") & "")
        infoValue.SectionC5Texts(2) = Trim(dR("ldl_c5_b") & "")
        infoValue.SectionC5Texts(3) = Trim(dR("ldl_c5_c") & "")
        infoValue.SectionC5Texts(4) = Trim(dR("ldl_c5_d") & "")
        infoValue.SectionC5Texts(5) = Trim(dR("ldl_c5_e") & "")
        infoValue.SectionC5Texts(6) = Trim(dR("ldl_c5_f") & "")
        infoValue.SectionC5Texts(7) = Trim(dR("ldl_c5_g") & "")
        infoValue.SectionC5Texts(8) = Trim(dR("ldl_c5_h") & "")
        infoValue.SectionC5Texts(9) = Trim(dR("ldl_c5_i") & "")
        infoValue.SectionC5Texts(10) = Trim(dR("ldl_c5_j") & "")
        infoValue.SectionC5Texts(11) = Trim(dR("ldl_c5_k") & "")
        infoValue.SectionC5Texts(12) = Trim(dR("ldl_c5_l") & "")
        infoValue.SectionC5Texts(13) = Trim(dR("ldl_c5_m") & "")
        infoValue.SectionC5Texts(14) = Trim(dR("ldl_c5_n") & "")
        infoValue.C6_a = Trim(dR("ldl_c6_a") & "")
        infoValue.C6_b1 = dR("ldl_c6_b1")
        infoValue.C6_b2 = Trim(dR("ldl_c6_b2") & "")
        infoValue.C7_a = CInt(Trim(dR("ldl_c7_a") & ""))
        infoValue.C7_b1 = dR("ldl_c7_b1")
        infoValue.C7_b2 = Trim(dR("ldl_c7_b2") & "")
        infoValue.C7_c = CInt(Trim(dR("ldl_c7_c") & ""))
        infoValue.C7_d1 = dR("ldl_c7_d1")
        infoValue.C7_d2 = Trim(dR("ldl_c7_d2") & "")
        ' D, E3, F1, F2, G1, I1_a, I1_b, I4, I5 and K1 are filled from index 1 upward, in the
        ' order of the column letters, so for example F1(27) comes from ldl_f1_aa.
        infoValue.D(1) = dR("ldl_d1")
        infoValue.D(2) = dR("ldl_d2")
        infoValue.D(3) = dR("ldl_d3")
        infoValue.D(4) = dR("ldl_d4")
        infoValue.D(5) = dR("ldl_d5")
        infoValue.D(6) = dR("ldl_d6")
        infoValue.D(7) = dR("ldl_d7")
        infoValue.D(8) = dR("ldl_d8")
        infoValue.D(9) = dR("ldl_d9")
        infoValue.D(10) = dR("ldl_d10")
        infoValue.D11 = dR("ldl_d11")
        infoValue.D12_a = dR("ldl_d12_a")
        infoValue.D12_b = dR("ldl_d12_b")
        infoValue.D12_c = dR("ldl_d12_c")
        infoValue.E1 = dR("ldl_e1")
        infoValue.E2 = dR("ldl_e2")
        infoValue.E3(1) = dR("ldl_e3_a")
        infoValue.E3(2) = dR("ldl_e3_b")
        infoValue.E3(3) = dR("ldl_e3_c")
        infoValue.E3(4) = dR("ldl_e3_d")
        infoValue.E3(5) = dR("ldl_e3_e")
        infoValue.E3(6) = dR("ldl_e3_f")
        infoValue.E3(7) = dR("ldl_e3_g")
        infoValue.E3(8) = dR("ldl_e3_h")
        infoValue.E3_g1 = Trim(dR("ldl_e3_g1") & "")
        infoValue.E4 = CInt(Trim(dR("ldl_e4") & ""))
        infoValue.F1(1) = dR("ldl_f1_a")
        infoValue.F1(2) = dR("ldl_f1_b")
        infoValue.F1(3) = dR("ldl_f1_c")
        infoValue.F1(4) = dR("ldl_f1_d")
        infoValue.F1(5) = dR("ldl_f1_e")
        infoValue.F1(6) = dR("ldl_f1_f")
        infoValue.F1(7) = dR("ldl_f1_g")
        infoValue.F1(8) = dR("ldl_f1_h")
        infoValue.F1(9) = dR("ldl_f1_i")
        infoValue.F1(10) = dR("ldl_f1_j")
        infoValue.F1(11) = dR("ldl_f1_k")
        infoValue.F1(12) = dR("ldl_f1_l")
        infoValue.F1(13) = dR("ldl_f1_m")
        infoValue.F1(14) = dR("ldl_f1_n")
        infoValue.F1(15) = dR("ldl_f1_o")
        infoValue.F1(16) = dR("ldl_f1_p")
        infoValue.F1(17) = dR("ldl_f1_q")
        infoValue.F1(18) = dR("ldl_f1_r")
        infoValue.F1(19) = dR("ldl_f1_s")
        infoValue.F1(20) = dR("ldl_f1_t")
        infoValue.F1(21) = dR("ldl_f1_u")
        infoValue.F1(22) = dR("ldl_f1_v")
        infoValue.F1(23) = dR("ldl_f1_w")
        infoValue.F1(24) = dR("ldl_f1_x")
        infoValue.F1(25) = dR("ldl_f1_y")
        infoValue.F1(26) = dR("ldl_f1_z")
        infoValue.F1(27) = dR("ldl_f1_aa")
        infoValue.F1(28) = dR("ldl_f1_ab")
        infoValue.F1_a1_a = Trim(dR("ldl_f1_a1_a") & "")
        infoValue.F1_a1_b1 = dR("ldl_f1_a1_b1")
        infoValue.F1_a1_b2 = dR("ldl_f1_a1_b2")
        infoValue.F1_a2_a = Trim(dR("ldl_f1_a2_a") & "")
        infoValue.F1_a2_b1 = dR("ldl_f1_a2_b1")
        infoValue.F1_a2_b2 = Trim(dR("ldl_f1_a2_b2") & "")
        infoValue.F2(1) = dR("ldl_f2_a")
        infoValue.F2(2) = dR("ldl_f2_b")
        infoValue.F2(3) = dR("ldl_f2_c")
        infoValue.F2(4) = dR("ldl_f2_d")
        infoValue.F2(5) = dR("ldl_f2_e")
        infoValue.F2(6) = dR("ldl_f2_f")
        infoValue.F2(7) = dR("ldl_f2_g")
        infoValue.F2(8) = dR("ldl_f2_h")
        infoValue.G1(1) = dR("ldl_g1_a")
        infoValue.G1(2) = dR("ldl_g1_b")
        infoValue.G1(3) = dR("ldl_g1_c")
        infoValue.G1(4) = dR("ldl_g1_d")
        infoValue.G1(5) = dR("ldl_g1_e")
        infoValue.G1(6) = dR("ldl_g1_f")
        infoValue.G1(7) = dR("ldl_g1_g")
        infoValue.G1_a1 = dR("ldl_g1_a1")
        infoValue.G1_a2 = dR("ldl_g1_a2")
        infoValue.G2(1) = dR("ldl_g2_a")
        infoValue.G2(2) = dR("ldl_g2_b")
        infoValue.G2(3) = dR("ldl_g2_c")
        ' G2_a reads the same column as G2(1), and G2_c reads the same column as G2(3), so each
        ' pair always starts out equal.
        infoValue.G2_a = dR("ldl_g2_a")
        infoValue.G2_b1 = dR("ldl_g2_b1")
        infoValue.G2_b2 = dR("ldl_g2_b2")
        infoValue.G2_b3 = dR("ldl_g2_b3")
        infoValue.G2_c = dR("ldl_g2_c")
        infoValue.G3_a = dR("ldl_g3_a")
        infoValue.G3_b = dR("ldl_g3_b")
        infoValue.G4 = dR("ldl_g4")
        infoValue.H1 = dR("ldl_h1")
        infoValue.H21_a = dR("ldl_h21_a")
        infoValue.H21_b1 = dR("ldl_h21_b1")
        infoValue.H21_b2 = Trim(dR("ldl_h21_b2") & "")
        infoValue.H22 = dR("ldl_h22")
        infoValue.H23_a = CInt(Trim(dR("ldl_h23_a") & ""))
        infoValue.H23_b1 = dR("ldl_h23_b1")
        infoValue.H23_b2 = Trim(dR("ldl_h23_b2") & "")
        infoValue.H3_a = dR("ldl_h3_a")
        infoValue.H3_b = dR("ldl_h3_b")
        infoValue.H4_a = Trim(dR("ldl_h4_a") & "")
        infoValue.H4_b = Trim(dR("ldl_h4_b") & "")
        infoValue.I1_a(1) = dR("ldl_i1_a1")
        infoValue.I1_a(2) = dR("ldl_i1_a2")
        infoValue.I1_a(3) = dR("ldl_i1_a3")
        infoValue.I1_a(4) = dR("ldl_i1_a4")
        infoValue.I1_b(1) = dR("ldl_i1_b1")
        infoValue.I1_b(2) = dR("ldl_i1_b2")
        infoValue.I1_b(3) = dR("ldl_i1_b3")
        infoValue.I1_b(4) = dR("ldl_i1_b4")
        infoValue.I2_a = dR("ldl_i2_a")
        infoValue.I2_b = Trim(dR("ldl_i2_b") & "")
        infoValue.I3 = dR("ldl_i3")
        infoValue.I4(1) = dR("ldl_i4_a")
        infoValue.I4(2) = dR("ldl_i4_b")
        infoValue.I4(3) = dR("ldl_i4_c")
        infoValue.I4(4) = dR("ldl_i4_d")
        infoValue.I4(5) = dR("ldl_i4_e")
        infoValue.I4_b1 = dR("ldl_i4_b1")
        infoValue.I4_b2 = dR("ldl_i4_b2")
        infoValue.I5(1) = dR("ldl_i5_a")
        infoValue.I5(2) = dR("ldl_i5_b")
        infoValue.I5(3) = dR("ldl_i5_c")
        infoValue.I5(4) = dR("ldl_i5_d")
        infoValue.I5(5) = dR("ldl_i5_e")
        infoValue.I5(6) = dR("ldl_i5_f")
        infoValue.I5(7) = dR("ldl_i5_g")
        infoValue.I5_d1 = dR("ldl_i5_d1")
        infoValue.I5_d2 = dR("ldl_i5_d2")
        infoValue.I5_e1 = dR("ldl_i5_e1")
        infoValue.I5_e2 = dR("ldl_i5_e2")
        infoValue.J1 = dR("ldl_j1")
        infoValue.J2 = CInt(Trim(dR("ldl_j2") & ""))
        infoValue.J3 = CInt(Trim(dR("ldl_j3") & ""))
        infoValue.J4 = CInt(Trim(dR("ldl_j4") & ""))
        infoValue.K1(1) = dR("ldl_k1_a")
        infoValue.K1(2) = dR("ldl_k1_b")
        infoValue.K1(3) = dR("ldl_k1_c")
        infoValue.K1(4) = dR("ldl_k1_d")
        infoValue.K1(5) = dR("ldl_k1_e")
        ' K1_e1 and K1_e2 are read between K1(5) and K1(6), following the column order of
        ' ldl_k1_e, rather than after the array is complete.
        infoValue.K1_e1 = dR("ldl_k1_e1")
        infoValue.K1_e2 = dR("ldl_k1_e2")
        infoValue.K1(6) = dR("ldl_k1_f")
        infoValue.K1(7) = dR("ldl_k1_g")
        infoValue.K1(8) = dR("ldl_k1_h")
        infoValue.K1(9) = dR("ldl_k1_i")
        infoValue.K1(10) = dR("ldl_k1_j")
        infoValue.K1_j1 = CInt(Trim(dR("ldl_k1_j1") & ""))
        infoValue.K1_j2 = CInt(Trim(dR("ldl_k1_j2") & ""))
        infoValue.K1(11) = dR("ldl_k1_k")
        infoValue.K1(12) = dR("ldl_k1_l")
        infoValue.K2 = dR("ldl_k2")
        infoValue.ADL = dR("ldl_adl")
        infoValue.Doctor = Trim(dR("ldl_doctor") & "")
        infoValue.doctorName = Trim(dR("ldl_doctorname") & "")
        infoValue.Tester = Trim(dR("ldl_tester") & "")
        infoValue.inUser = Trim(dR("ldl_username") & "")
        infoValue.inDate = Trim(dR("ldl_insertdate") & "")
        infoValue.upUser = Trim(dR("ldl_updateuser") & "")
        infoValue.upDate = Trim(dR("ldl_updatedate") & "")
        infoValue.docDate = Trim(dR("ldl_docdate") & "")
        infoValue.nurDate = Trim(dR("ldl_nurdate") & "")
        infoValue.Etc1 = Trim(dR("ldl_etc1") & "")
        infoValue.Etc2 = Trim(dR("ldl_etc2") & "")
        infoValue.Etc3 = Trim(dR("ldl_etc3") & "")
        infoValue.Etc4 = Trim(dR("ldl_etc4") & "")
        infoValue.Etc5 = Trim(dR("ldl_etc5") & "")
        infoValue.Etc6 = Trim(dR("ldl_etc6") & "")
        ' End_ is a copy of Etc6 taken at read time, so the two fields start equal but are
        ' separate fields afterwards.
        infoValue.End_ = infoValue.Etc6

        infoValue.Etc7 = Trim(dR("ldl_etc7") & "")
        infoValue.Etc8 = Trim(dR("ldl_etc8") & "")
        infoValue.Etc9 = Trim(dR("ldl_etc9") & "")
        infoValue.Etc10 = Trim(dR("ldl_etc10") & "")
        infoValue.DC = Trim(dR("ldl_dc") & "")
        infoValue.dcUser = Trim(dR("ldl_dcuser") & "")
        infoValue.dcDate = Trim(dR("ldl_dcdate") & "")
        infoValue.docUser = Trim(dR("ldl_docuser") & "")
        infoValue.nurUser = Trim(dR("ldl_nuruser") & "")
        infoValue.inCert = Trim(dR("ldl_incert") & "")
        infoValue.upCert = Trim(dR("ldl_upcert") & "")
        infoValue.dcCert = Trim(dR("ldl_dccert") & "")
        infoValue.docCert = Trim(dR("ldl_doccert") & "")
        infoValue.nurCert = Trim(dR("ldl_nurcert") & "")
        infoValue.Etc11 = Trim(dR("ldl_etc11") & "")
        infoValue.Etc12 = Trim(dR("ldl_etc12") & "")
        infoValue.Etc13 = Trim(dR("ldl_etc13") & "")
        infoValue.Etc14 = Trim(dR("ldl_etc14") & "")
        infoValue.Etc15 = Trim(dR("ldl_etc15") & "")
        infoValue.lineText = Trim(dR("ldl_linetext") & "")

        Dim A() As String
        ' VB's Split on an empty lineText returns one empty element (UBound 0), so a blank line
        ' sets none of the flags in the Select below.
        A = Split(infoValue.lineText, "/")

        ' Index decides how the slash-separated pieces of lineText are interpreted. Any other
        ' value leaves every Pne, Sep and Hem flag as Initialize set it.
        Select Case infoValue.Index
            Case 1
                ' At least six pieces are needed, and any extra pieces are ignored. For example,
                ' "Y/N/Y/N/N/Y" gives PneQ1=1, PneQ2=0, PneQ3=1, PneQ4=0, PneQ5=0, PneQ6=1. A line
                ' with only five pieces sets no flag at all, not just the first five.
                If UBound(A) >= 5 Then
                    ' A piece counts as 1 only when it is exactly "Y". Blanks, "N", lowercase "y"
                    ' or a piece with inner spaces all count as 0, because only the ends of
                    ' lineText were trimmed.
                    infoValue.PneQ1 = IIf(A(0) = "Y", 1, 0)
                    infoValue.PneQ2 = IIf(A(1) = "Y", 1, 0)
                    infoValue.PneQ3 = IIf(A(2) = "Y", 1, 0)
                    infoValue.PneQ4 = IIf(A(3) = "Y", 1, 0)
                    infoValue.PneQ5 = IIf(A(4) = "Y", 1, 0)
                    infoValue.PneQ6 = IIf(A(5) = "Y", 1, 0)
                End If
            Case 2
                ' For Index 2, five pieces are needed (UBound 4). The first piece goes to SepQ1
                ' and the next four go to SepQ21 through SepQ24.
                If UBound(A) >= 4 Then
                    infoValue.SepQ1 = IIf(A(0) = "Y", 1, 0)
                    infoValue.SepQ21 = IIf(A(1) = "Y", 1, 0)
                    infoValue.SepQ22 = IIf(A(2) = "Y", 1, 0)
                    infoValue.SepQ23 = IIf(A(3) = "Y", 1, 0)
                    infoValue.SepQ24 = IIf(A(4) = "Y", 1, 0)
                End If
            Case 3
                ' For Index 3, three pieces are needed (UBound 2), and they go to HemQ1 through
                ' HemQ3 in order.
                If UBound(A) >= 2 Then
                    infoValue.HemQ1 = IIf(A(0) = "Y", 1, 0)
                    infoValue.HemQ2 = IIf(A(1) = "Y", 1, 0)
                    infoValue.HemQ3 = IIf(A(2) = "Y", 1, 0)
                End If
        End Select

        ' Etc16 to Etc20 are read after the lineText parsing. They don't depend on it, so the
        ' position in the sequence doesn't affect them.
        infoValue.Etc16 = Trim(dR("ldl_etc16") & "")
        infoValue.Etc17 = Trim(dR("ldl_etc17") & "")
        infoValue.Etc18 = Trim(dR("ldl_etc18") & "")
        infoValue.Etc19 = Trim(dR("ldl_etc19") & "")
        infoValue.Etc20 = Trim(dR("ldl_etc20") & "")

        ' The setting is compared after UCase, so both "y" and "Y" turn on signature loading. With
        ' any other value, all three image fields keep their Initialize values and the sign
        ' columns are not read.
        If UCase(WSREC.Setup240) = "Y" Then
            ' Each sign column is checked for DBNull before EMRSignRead is called, so a missing
            ' signature skips only that image. The column value and the record's matching image
            ' field are then handed to EMRSignRead.
            If IsDBNull(dR("ldl_insign")) = False Then
                EMRSignRead(dR("ldl_insign"), infoValue.img_inSign)
            End If

            If IsDBNull(dR("ldl_docsign")) = False Then
                EMRSignRead(dR("ldl_docsign"), infoValue.img_docSign)
            End If

            If IsDBNull(dR("ldl_nursign")) = False Then
                EMRSignRead(dR("ldl_nursign"), infoValue.img_nurSign)
            End If
        End If

        ' The record goes back to the caller through the function-name assignment, with every
        ' field above populated from this one row.
        ldlReadFromRs = infoValue
    End Function

#End Region

End Class
