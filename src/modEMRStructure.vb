''' <summary>
''' Holds plain value structures shared across the program, a four-member enum choosing the action
''' passed to IFFSaves.ffSetSign, and generic delegate types for callbacks. The structures are field
''' bags; only emrListRecord adds logic, deriving one flag from its Index and Code and exposing its
''' Autos sequence through a property.
''' </summary>
Module modEMRStructure
    ''' <summary>
    ''' Being a Structure, assignment copies every field, but ciList and Autos hold references, so
    ''' copies still share the same list or sequence.
    ''' </summary>
    Public Structure emrListRecord
        Public Auto As Double
        Public Saup As String
        Public Weibgu As String
        Public Chart As String
        Public Ibymd As String
        Public Yuhyung As String
        Public Jinchal As String
        Public Ymd As String
        Public inKey As String
        Public Type As String
        Public Index As String
        Public Code As String
        Public Name As String
        Public Seq As Integer
        Public Count As Integer
        Public oAuto As Double
        Public Suname As String
        Public Sex As String
        Public Age As String
        Public bsCode As String
        Public Computer As String
        Public DC As String
        Public inUser As String
        Public upUser As String
        Public dcUser As String
        Public inDate As String
        Public upDate As String
        Public dcDate As String
        Public inCert As String
        Public upCert As String
        Public dcCert As String
        Public Etc1 As String
        Public Etc2 As String
        Public Etc3 As String
        Public Etc4 As String
        Public Etc5 As String
        Public mrfKind As String
        Public kind As String
        Public mrfImageType As String
        Public mrfGubun As String
        Public ldlVersion As String
        Public Search_Symd As String
        Public Search_Eymd As String
        Public sSymd As String
        Public sEymd As String
        Public FormMyung As String
        ''' <summary>
        ''' Nothing until assigned; callers must create the list before adding ChartInfo entries.
        ''' </summary>
        Public ciList As List(Of ChartInfo)
        Public ciSeq As ChartInfo
        Public UniqueKey As String
        ''' <summary>
        ''' Computed on each read from the current Index and Code, so it stays in step when those
        ''' fields change.
        ''' </summary>
        Public ReadOnly Property IsAddSheetLater As Boolean
            Get
                ' Plain string equality with no numeric conversion: Index "03" with Code "101"
                ' gives True, while Index "3" gives False.
                Return Me.Index = "03" AndAlso Me.Code = "101"
            End Get
        End Property
        ''' <summary>
        ''' Starts as Nothing in a default-initialized record, so readers of Autos must handle
        ''' Nothing.
        ''' </summary>
        Private _Autos As IEnumerable(Of Long)
        Public Property Autos As IEnumerable(Of Long)
            Get
                Return _Autos
            End Get
            Set(value As IEnumerable(Of Long))
                _Autos = value
            End Set
        End Property
    End Structure

    Public Structure ChartInfo
        Public Auto As Integer
        Public Saup As String
        Public Ymd As String
        Public Chart As String
        Public Weibgu As String
        Public Yuhyung As String
        Public Jinchal As String
        Public Seq As Integer
    End Structure
    ''' <summary>
    ''' Members declared with Dim inside a Structure are Public, so these fields are as reachable as
    ''' those of the other structures.
    ''' </summary>
    Public Structure injukRecord
        Dim Chart As String
        Dim Ymd As String
        Dim Suname As String
        Dim CSuname As String
        Dim Sex As String
        Dim Age As String
        Dim birthDay As String
        Dim Ibymd As String
        Dim Teymd As String
        Dim bsCode As String
        Dim Fymd As String
    End Structure
    ''' <summary>
    ''' Every field is a String except Num, so any numeric or color parsing falls to the code that
    ''' reads these values.
    ''' </summary>
    Public Structure MffModel
        Public Code As String
        Public TypeCode As String
        Public TypeSebucode As String
        Public Num As Integer
        Public FormName As String
        Public BigCode As String
        Public BigName As String
        Public MidCode As String
        Public MidName As String
        Public SmlCode As String
        Public SmlName As String
        Public Gubun As String
        Public User As String
        Public Madedate As String
        Public CellSu As String
        Public CellType As String
        Public Period As String
        Public ComboList As String
        Public BackColor As String
        Public FontColor As String
        Public ChkExcept As String
    End Structure
End Module

''' <summary>
''' Members take the implicit values 0 to 3 in declaration order, so reordering them changes the
''' stored numbers.
''' </summary>
Public Enum EnumFixedFormSaves
    입력
    수정
    삭제
    의사
End Enum

''' <summary>Callbacks the displays pass between their helpers.</summary>
Public Delegate Sub RowAction(Of T)(value As T)
''' <summary>
''' Same shape as RowAction but a separate type: a matching method binds to either, yet an instance
''' of one cannot be assigned to the other.
''' </summary>
Public Delegate Sub ValueAction(Of T)(value As T)
Public Delegate Sub VoidCallback()
''' <summary>
''' Maps a field name of type T to a result of type R.
''' </summary>
Public Delegate Function FieldNameSelector(Of T, R)(fieldName As T) As R
