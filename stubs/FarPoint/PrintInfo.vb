' Stand-in for FarPoint Spread (PrintInfo, PrintMargin): written from the callers in src/; not the vendor's code.
Namespace FarPoint.Win.Spread

    ''' <summary>Page margins in hundredths of an inch.</summary>
    Public Class PrintMargin
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
        Public Property Header As Integer
        Public Property Footer As Integer
    End Class

    ''' <summary>How a sheet prints: page set-up, header and footer text, and the PDF target.</summary>
    Public Class PrintInfo
        Public Property Margin As New PrintMargin
        Public Property Orientation As PrintOrientation = PrintOrientation.Auto
        ''' <summary>Header text with its control codes (/l /c /r /n /fn"..." /fz"..." /fb1 /p /pc /g"0").</summary>
        Public Property Header As String = ""
        Public Property Footer As String = ""
        Public Property Images As Image()
        Public Property BestFitRows As Boolean
        Public Property PrintType As PrintType
        Public Property ShowColor As Boolean = True
        Public Property ShowPrintDialog As Boolean
        Public Property UseMax As Boolean
        Public Property UseSmartPrint As Boolean
        Public Property ShowColumnHeader As PrintHeader = PrintHeader.Inherit
        Public Property ShowRowHeader As PrintHeader = PrintHeader.Inherit
        Public Property ShowGrid As Boolean = True
        Public Property ShowBorder As Boolean = True
        Public Property JobName As String = ""
        Public Property Printer As String = ""
        Public Property ZoomFactor As Single = 1
        ''' <summary>When set, printing writes a PDF file at PdfFileName instead of going to a printer.</summary>
        Public Property PrintToPdf As Boolean
        Public Property PdfFileName As String = ""
    End Class

End Namespace
