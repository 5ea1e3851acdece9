' Holds the state shared by the other parts of this partial OfficeForm class: fixed key strings
' and fields, none of which is given a value here.
Imports DevComponents.DotNetBar
Imports pelnodexModCommon

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEMRViewer
    Inherits OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These private constant strings can be read only by this class's code, and no two of them
    ''' hold the same value.
    ''' </summary>
    Private Const PDF_PATH_KEY As String = "EMRViewerSavePdfPathKey"
    Private Const VIEW_SELECTED_ONLY As String = "EMRViewerViewSelectedOnly"
    Private Const BASE_SEARCH_IbDAYS As String = "EMRViewerBaseSearchIbDays"
    Private Const BASE_SEARCH_WeDAYS As String = "EMRViewerBaseSearchWeDays"
    Private Const TAB_DOCK_LEFT As String = "EMRViewerTabDockLeft"
    Private Const Jinryo_Ymd_Base As String = "EMRViewerJinryoYmdBase"


    Dim clsList As clsListLoading

    Dim flyout As Controls.Flyout

    ''' <summary>
    ''' Both flags start as False until this class's code sets them.
    ''' </summary>
    Dim ListDbClick As Boolean
    Dim FormLoadChk As Boolean
    Private _printFormSetting As DefaultSearchInfoSetting
    ''' <summary>
    ''' Declared without New, so it stays Nothing until it is assigned.
    ''' </summary>
    Private evList As List(Of EmrViewerModel)
    ''' <summary>
    ''' Friend, so code in the same assembly can read or set it directly.
    ''' </summary>
    Friend ChartRecord As modEMRStructure.injukRecord
    Friend CurrentUser As pelnodexVarSetup.clsVarSetup.userRecord
    Private PrtImg As Image
End Class
