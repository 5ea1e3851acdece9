Option Strict Off
Option Explicit On
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon
Imports System.Drawing
Imports pelnodexControls
Imports pelnodexVarSetup.clsVarSetup
Imports Newtonsoft.Json
Imports ConvenientLib
Imports MySql.Data.MySqlClient
Imports pelnodexModels.EMR
Imports GrapeCity.Documents
Imports pelnodexModComSpread.modComSpread
Imports Newtonsoft.Json.Linq
Imports pelnodexRefInterface.clsRefInterface

Partial Public Class clsSprDisp
    ''' <summary>
    ''' One vital-signs entry. Every measurement is a String, and a Structure gives no defaults,
    ''' so unassigned fields stay Nothing rather than zero.
    ''' </summary>
    Structure emrVitalRecord
        Dim Chart As String
        Dim Suname As String
        Dim Sex As String
        Dim Age As String
        Dim bsCode As String
        Dim AdmissionDate As String
        Dim Symd As String
        Dim EndDate As String
        Dim PrintDate As String
        Dim RecordDate As String
        Dim vsTime As String
        Dim Hulap1 As String
        Dim Hulap2 As String
        Dim Maekbak As String
        Dim Hohup As String
        Dim Cheon As String
        Dim Weight As String
        Dim Height As String
        Dim Bmi As String
        Dim Glucose As String
        Dim SPO2 As String
        Dim inTake As String
        Dim Urine As String
        Dim Stools As String
        Dim Fluids As String
        Dim Blood As String
        Dim Aspiration As String
        Dim Drainage As String
        Dim Vomitus As String
        Dim Nurse As String
        Dim Username As String
        ''' <summary>
        ''' Copying this structure copies only the array reference, so both copies share the
        ''' same signature bytes.
        ''' </summary>
        Dim signFile() As Byte
        Dim OtherNotes As String
    End Structure

    ''' <summary>
    ''' Private, so only clsSprDisp, across all its partial files, can use it.
    ''' </summary>
    Private Structure emrssGanRecord
        Dim Jumin As String
        Dim Sang As String
        Dim Kyung As String
        Dim Message As String
    End Structure

    Friend Function CertificateFormDisplay(sprObj As FpSpread, elR As emrListRecord, Share As Boolean) As Boolean
        Throw New NotImplementedException()
    End Function
End Class
