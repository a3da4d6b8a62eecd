' Stand-in for the Xceed SmartUI controls: each SmartItem wraps one WinForms ToolStripItem, and
' SmartToolBar is a ToolStrip that shows them.
Imports System.ComponentModel

Namespace SmartUI

    Public Class Licenser
        ''' <summary>
        ''' The key is only stored here and nothing in this stub reads or checks it, whereas the
        ''' Xceed library validates the key that it is given.
        ''' </summary>
        Public Shared Property LicenseKey As String
    End Class

    Public Class SmartItemClickEventArgs
        Inherits EventArgs
    End Class

    Public MustInherit Class SmartItem
        Friend ReadOnly Item As ToolStripItem
        Public Event Click(ByVal sender As Object, ByVal e As SmartItemClickEventArgs)

        Protected Sub New(ByVal Item As ToolStripItem, ByVal Text As String)
            Me.Item = Item
            Item.Tag = Me
            Item.Text = Text
            AddHandler Item.Click, AddressOf ItemClick
        End Sub

        Protected Overridable Sub ItemClick(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Click(Me, New SmartItemClickEventArgs)
        End Sub

        Public Property Text As String
            Get
                Return Item.Text
            End Get
            Set(ByVal Value As String)
                Item.Text = Value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return Item.Enabled
            End Get
            Set(ByVal Value As Boolean)
                Item.Enabled = Value
            End Set
        End Property

        ' Available is the item's own flag; ToolStripItem.Visible also depends on the strip.
        Public Property Visible As Boolean
            Get
                Return Item.Available
            End Get
            Set(ByVal Value As Boolean)
                Item.Available = Value
            End Set
        End Property
    End Class

    Public Class SmartItemCollection
        Private ReadOnly mItems As ToolStripItemCollection

        Friend Sub New(ByVal Items As ToolStripItemCollection)
            mItems = Items
        End Sub

        Public Sub AddRange(ByVal Items As SmartItem())
            For Each oItem As SmartItem In Items
                mItems.Add(oItem.Item)
            Next
        End Sub
    End Class

End Namespace

Namespace SmartUI.Controls.ToolBar

    Public Class SmartToolBar
        Inherits ToolStrip
        Implements ISupportInitialize

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(New ToolStripItem() {})
            Container.Add(Me)
        End Sub

        Public Shadows ReadOnly Property Items As SmartItemCollection
            Get
                Return New SmartItemCollection(MyBase.Items)
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class Tool
        Inherits SmartItem

        ' Kept as set; the main menu carries the same keys and handles them.
        Public Property Shortcut As Shortcut

        Public Sub New(ByVal Text As String)
            MyBase.New(New ToolStripButton, Text)
        End Sub
    End Class

    Public Class MenuTool
        Inherits SmartItem

        Public Sub New(ByVal Text As String)
            MyBase.New(New ToolStripDropDownButton, Text)
        End Sub

        Public ReadOnly Property Items As SmartItemCollection
            Get
                Return New SmartItemCollection(CType(Item, ToolStripDropDownButton).DropDownItems)
            End Get
        End Property
    End Class

End Namespace

Namespace SmartUI.Controls.MenuBar

    Public Class CheckMenuItem
        Inherits SmartItem

        Public Property Grouped As Boolean

        Public Sub New(ByVal Text As String)
            MyBase.New(New ToolStripMenuItem, Text)
        End Sub

        Public Property Checked As Boolean
            Get
                Return CType(Item, ToolStripMenuItem).Checked
            End Get
            Set(ByVal Value As Boolean)
                CType(Item, ToolStripMenuItem).Checked = Value
            End Set
        End Property

        ' A grouped item is checked, and its grouped siblings unchecked, before Click is raised.
        Protected Overrides Sub ItemClick(ByVal sender As Object, ByVal e As EventArgs)
            If Grouped Then
                For Each oSibling As ToolStripItem In Item.Owner.Items
                    Dim oCheck As CheckMenuItem = TryCast(oSibling.Tag, CheckMenuItem)
                    If oCheck IsNot Nothing AndAlso oCheck.Grouped AndAlso oCheck IsNot Me Then oCheck.Checked = False
                Next
                Checked = True
            End If
            MyBase.ItemClick(sender, e)
        End Sub
    End Class

End Namespace

Namespace SmartUI.Controls.StatusBar

    Public Class ProgressPanel
        Inherits SmartItem

        Public Sub New(ByVal Text As String)
            MyBase.New(New ProgressLabel, Text)
        End Sub

        Public Property Value As Integer
            Get
                Return CType(Item, ProgressLabel).Value
            End Get
            Set(ByVal Value As Integer)
                CType(Item, ProgressLabel).Value = Value
                Item.Invalidate()
            End Set
        End Property

        ' A label that draws a bar behind its text, Value percent of its width.
        Private Class ProgressLabel
            Inherits ToolStripLabel
            Public Value As Integer

            Public Sub New()
                AutoSize = False
                Width = 160
                TextAlign = ContentAlignment.MiddleLeft
            End Sub

            Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
                e.Graphics.FillRectangle(SystemBrushes.Highlight, 0, 0, CInt(Width * Value / 100), Height)
                MyBase.OnPaint(e)
            End Sub
        End Class
    End Class

End Namespace
