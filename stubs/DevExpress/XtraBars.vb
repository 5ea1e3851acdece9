' Stand-in for DevExpress XtraBars (BarManager, BarDockControl, PopupMenu, BarButtonItem):
' written from the callers in src/; not the vendor's code. The popup menu is a context menu
' whose entries raise their item's ItemClick.

Imports System.Collections.Generic

Namespace DevExpress.XtraBars

    Public Class ItemClickEventArgs
        Inherits EventArgs

        Friend Sub New()
        End Sub
    End Class

    Public Class StateAppearances
        Public ReadOnly Property Normal As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class BarItem
        Inherits System.ComponentModel.Component

        Public Property Caption As String = ""
        Public Property Id As Integer
        Public Property Name As String = ""
        Public ReadOnly Property ItemAppearance As New StateAppearances

        Public Event ItemClick(sender As Object, e As ItemClickEventArgs)

        Friend Sub RaiseItemClick()
            RaiseEvent ItemClick(Me, New ItemClickEventArgs())
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class BarItems
        Inherits List(Of BarItem)
    End Class

    Public Class BarDockControls
        Inherits List(Of BarDockControl)
    End Class

    ''' <summary>An edge of the form where bars would dock; it holds none here.</summary>
    Public Class BarDockControl
        Inherits Control

        Public Property Manager As BarManager
    End Class

    Public Class BarManager
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Public ReadOnly Property DockControls As New BarDockControls
        Public ReadOnly Property Items As New BarItems
        Public Property Form As Control
        Public Property MaxItemId As Integer

        Public Sub New(container As System.ComponentModel.IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LinkPersistInfo
        Friend ReadOnly Item As BarItem

        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
    End Class

    Public Class LinksInfo
        Inherits List(Of LinkPersistInfo)
    End Class

    Public Class PopupMenu
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Private _menu As ContextMenuStrip

        Public ReadOnly Property LinksPersistInfo As New LinksInfo
        Public Property Manager As BarManager
        Public Property Name As String = ""

        Public Sub New(container As System.ComponentModel.IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>Shows the items as a context menu at a screen point.</summary>
        Public Sub ShowPopup(screenPoint As Point)
            If _menu Is Nothing Then _menu = New ContextMenuStrip()
            _menu.Items.Clear()
            For Each link In LinksPersistInfo
                Dim item As BarItem = link.Item
                Dim entry As New ToolStripMenuItem(item.Caption)
                ' Only the Normal appearance's font reaches the menu entry, and only when UseFont
                ' is set. Any other appearance setting is ignored here, unlike DevExpress, which
                ' also applies an item's appearance colours.
                Dim look = item.ItemAppearance.Normal
                If look.Options.UseFont AndAlso look.Font IsNot Nothing Then entry.Font = look.Font
                AddHandler entry.Click, Sub() item.RaiseItemClick()
                _menu.Items.Add(entry)
            Next
            _menu.Show(screenPoint)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _menu IsNot Nothing Then _menu.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
