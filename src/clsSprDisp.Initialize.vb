' Defines a record structure nested in clsSprDisp that holds one set of values as fields: header
' strings, scalar scores and text answers, several integer and text arrays, signature strings and
' images, and numeric question fields. Its array fields start as Nothing, so a caller must run
' Initialize on each new instance before reading or writing any array element. Because the
' structure is a value type whose arrays are references, copying an instance copies only the array
' references, and both copies then share the same array contents.
Option Strict On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports GrapeCity.Win.PluginInputMan

Partial Public Class clsSprDisp


    ''' <summary>
    ''' Fields declared with Dim inside a Structure are Public, so every member is reachable
    ''' wherever this Friend type is visible; numeric fields default to 0 and String and Image
    ''' fields to Nothing until assigned.
    ''' </summary>
    Friend Structure emrLtcDrgListRecord
        Dim Auto As Double
        Dim Version As String
        Dim Saup As String
        Dim YoyangKiho As String
        Dim Chart As String
        Dim Yuhyung As String
        Dim Fibymd As String
        Dim Ibymd As String
        Dim Startymd As String
        Dim Jinchal As String
        Dim Index As String
        Dim Change As String
        Dim Beginymd As String
        Dim Ymd As String
        Dim Suname As String
        Dim Sex As String
        Dim Nai As String
        Dim Jumin As String
        Dim Byungsil As String
        Dim SagoYmd As String
        Dim Gubun As String
        Dim Stay As String
        Dim Career As String

        Dim BPHigh As Integer
        Dim BPLow As Integer

        ''' <summary>
        ''' Every array field in this record, this one included, stays unallocated until Initialize
        ''' runs, and indexing it earlier throws a NullReferenceException.
        ''' </summary>
        Dim Section10Scores() As Integer
        Dim Section11Value As Integer
        Dim Section12Value As Integer
        Dim Section12Scores() As Integer
        Dim Section13Value As Integer
        Dim Section14Scores() As Integer

        Dim SectionB1Value As Integer
        Dim SectionB2Text As String
        Dim SectionC1Text As String
        Dim SectionC2Text As String
        Dim SectionC3Text As String
        Dim SectionC4Text As String
        Dim SectionC5Texts() As String
        Dim C6_a As String
        Dim C6_b1 As Integer
        Dim C6_b2 As String
        Dim C7_a As Integer
        Dim C7_b1 As Single
        Dim C7_b2 As String
        Dim C7_c As Integer
        Dim C7_d1 As Integer
        Dim C7_d2 As String

        Dim D() As Integer
        Dim D11 As Integer
        Dim D12_a As Integer
        Dim D12_b As Integer
        Dim D12_c As Integer

        Dim E1 As Integer
        Dim E2 As Integer
        Dim E3() As Integer
        Dim E3_g1 As String
        Dim E4 As Integer

        Dim F1() As Integer
        Dim F1_a1_a As String
        Dim F1_a1_b1 As Integer
        Dim F1_a1_b2 As Integer
        Dim F1_a2_a As String
        Dim F1_a2_b1 As Single
        Dim F1_a2_b2 As String
        Dim F2() As Integer

        Dim G1() As Integer
        Dim G1_a1 As Single
        Dim G1_a2 As Integer
        Dim G2() As Integer
        Dim G2_a As Integer
        Dim G2_b As Integer
        Dim G2_b1 As Integer
        Dim G2_b2 As Integer
        Dim G2_b3 As Integer
        Dim G2_c As Integer
        Dim G3_a As Integer
        Dim G3_b As Integer
        Dim G4 As Integer

        Dim H1 As Integer
        Dim H21_a As Integer
        Dim H21_b1 As Single
        Dim H21_b2 As String

        Dim H22 As Integer
        Dim H23_a As Integer
        Dim H23_b1 As Single
        Dim H23_b2 As String

        Dim H3_a As Integer
        Dim H3_b As Integer
        Dim H4_a As String
        Dim H4_b As String

        Dim I1_a() As Integer
        Dim I1_b() As Integer
        Dim I2_a As Integer
        Dim I2_b As String
        Dim I3 As Integer

        Dim I4() As Integer
        Dim I4_b1 As Integer
        Dim I4_b2 As Integer

        Dim I5() As Integer
        Dim I5_d1 As Integer
        Dim I5_d2 As Integer
        Dim I5_e1 As Integer
        Dim I5_e2 As Integer

        Dim J1 As Integer
        Dim J2 As Integer
        Dim J3 As Integer
        Dim J4 As Integer

        Dim K1() As Integer
        Dim K1_e1 As Single
        Dim K1_e2 As Integer
        Dim K1_j1 As Integer
        Dim K1_j2 As Integer

        Dim K2 As Integer

        Dim ADL As Integer

        Dim Doctor As String
        Dim doctorName As String
        Dim Tester As String
        Dim ysCode As String

        Dim inUser As String
        Dim inDate As String
        Dim upUser As String
        Dim upDate As String
        Dim docDate As String
        Dim nurDate As String
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Etc4 As String
        Dim Etc5 As String
        Dim Etc6 As String
        Dim Etc7 As String
        Dim Etc8 As String
        Dim Etc9 As String
        Dim Etc10 As String
        Dim DC As String
        Dim dcDate As String
        Dim dcUser As String
        Dim docUser As String
        Dim nurUser As String

        Dim inSign As String
        Dim upSign As String
        Dim dcSign As String
        Dim docSign As String
        Dim nurSign As String
        Dim inCert As String
        Dim upCert As String
        Dim dcCert As String
        Dim docCert As String
        Dim nurCert As String
        Dim Etc11 As String
        Dim Etc12 As String
        Dim Etc13 As String
        Dim Etc14 As String
        Dim Etc15 As String

        Dim osignFile As String
        ''' <summary>
        ''' Image fields are object references, so a copied record points at the same image
        ''' instances.
        ''' </summary>
        Dim img_inSign As Image
        Dim img_docSign As Image
        Dim img_nurSign As Image
        Dim End_ As String
        Dim lineText As String

        Dim Etc16 As String
        Dim Etc17 As String
        Dim Etc18 As String
        Dim Etc19 As String
        Dim Etc20 As String

        Dim PneQ1 As Integer
        Dim PneQ2 As Integer
        Dim PneQ3 As Integer
        Dim PneQ4 As Integer
        Dim PneQ5 As Integer
        Dim PneQ6 As Integer

        Dim SepQ1 As Integer
        Dim SepQ21 As Integer
        Dim SepQ22 As Integer
        Dim SepQ23 As Integer
        Dim SepQ24 As Integer

        Dim HemQ1 As Integer
        Dim HemQ2 As Integer
        Dim HemQ3 As Integer

        ''' <summary>
        ''' Allocates every array field at a fixed size. ReDim without Preserve creates new arrays,
        ''' so calling this again on a filled record discards all array contents, resetting Integer
        ''' elements to 0 and String elements to Nothing.
        ''' </summary>
        Friend Sub Initialize()
            ' A ReDim bound is the highest index, not the count: 4 gives indices 0 through 4, five
            ' elements, so code filling these arrays must stay within 0 and the bound.
            ReDim Section10Scores(4)
            ReDim Section12Scores(8)
            ReDim Section14Scores(7)

            ' Elements of this String array start as Nothing, so readers must handle entries that
            ' were never filled.
            ReDim SectionC5Texts(14)

            ReDim D(10)

            ReDim E3(8)

            ' Bound 28 makes F1 the largest array here, with 29 elements at indices 0 through 28.
            ReDim F1(28)
            ReDim F2(8)

            ReDim G1(7)
            ReDim G2(3)

            ' I1_a and I1_b get the same bound, five elements each, so an index valid for one is
            ' valid for the other.
            ReDim I1_a(4)
            ReDim I1_b(4)
            ReDim I4(5)
            ReDim I5(7)

            ' Bound 12 gives K1 13 elements; scalar fields need no setup here because they already
            ' hold their defaults.
            ReDim K1(12)

        End Sub


    End Structure

End Class
