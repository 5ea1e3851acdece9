' Stand-in for FarPoint Spread (FarPoint.Win.Spread enums): written from the callers in src/; not the vendor's code.
Namespace FarPoint.Win.Spread

    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
        [Default]
    End Enum

    Public Enum CellVerticalAlignment
        General
        Top
        Center
        Bottom
        NotSet
        [Default]
    End Enum

    ''' <summary>
    ''' Only None and Flat are declared here, while FarPoint Spread's GridLineType also offers
    ''' lowered and raised lines.
    ''' </summary>
    Public Enum GridLineType
        None
        Flat
    End Enum

    Public Enum HeaderAutoText
        Blank
        Numbers
        Letters
    End Enum

    Public Enum NonEmptyItemFlag
        Data = 1
    End Enum

    Public Enum OperationMode
        Normal
        ExtendedSelect = 5
    End Enum

    Public Enum PrintHeader
        Inherit = 0
        Show = 1
        Hide = 2
    End Enum

    Public Enum PrintOrientation
        Auto
        Portrait
        Landscape
    End Enum

    Public Enum PrintType
        All
    End Enum

    Public Enum ScrollBarPolicy
        AsNeeded
        Always
        Never
    End Enum

    Public Enum TabStripButtonPolicy
        AsNeeded
    End Enum

End Namespace

Namespace FarPoint.Win.Spread.Model

    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

    Public Enum SelectionPolicy
        [Single]
        MultiRange = 3
    End Enum

    Public Enum SelectionUnit
        Cell
        Row
    End Enum

End Namespace
