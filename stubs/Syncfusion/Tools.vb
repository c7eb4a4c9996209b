' Stand-in for Syncfusion's tool controls (Syncfusion.Windows.Forms.Tools), on plain Windows Forms.
Imports System.ComponentModel

Namespace Syncfusion.Windows.Forms.Tools

    Public Class AutoLabel
        Inherits Label
    End Class

    Public Enum CheckBoxAdvStyle
        [Default]
        Office2007
        Office2016Colorful
        Metro
    End Enum

    Public Class CheckBoxAdv
        Inherits CheckBox
        Public Property Style As CheckBoxAdvStyle
        Public Property ThemesEnabled As Boolean
        Public Property BeforeTouchSize As Size
        Public Property MetroColor As Color
        Public Property ThemeName As String
        Public Property DrawFocusRectangle As Boolean
    End Class

    Public Class RadioButtonAdv
        Inherits RadioButton
        Public Property ThemesEnabled As Boolean
        Public Property BeforeTouchSize As Size
        Public Event CheckChanged As EventHandler

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            RaiseEvent CheckChanged(Me, e)
        End Sub
    End Class

    Namespace Enums
        Public Enum CollapsedPanel
            None
            Panel1
            Panel2
        End Enum
    End Namespace

    Public Class SplitContainerAdv
        Inherits SplitContainer
        Public Property BackgroundColor As Object
        Public Property BeforeTouchSize As Integer
        Public Property CollapsedPanel As Enums.CollapsedPanel
        Public Property ThemeName As String
        Public Property ThemesEnabled As Boolean
    End Class

    Public Class GradientPanelExt
        Inherits Panel
        Public Property Border As Padding
        Public Property BorderGap As Integer
    End Class

    Public Class ToolStripEx
        Inherits ToolStrip

        Public Enum ColorScheme
            Blue
            Silver
            Black
            Managed
        End Enum

        Public Sub New()
            MyBase.New(New ToolStripItem() {})
        End Sub

        Public Property GroupedButtons As Boolean
        Public Property Image As Image
        Public Property ShowCaption As Boolean
        Public Property ShowLauncher As Boolean
        Public Property OfficeColorScheme As ColorScheme
    End Class

    ''' <summary>Tool strip button that behaves as one of a group of radio buttons.</summary>
    Public Class ToolStripRadioButton
        Inherits ToolStripButton

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If Checked Then Return
            If Owner IsNot Nothing Then
                For Each item As ToolStripItem In Owner.Items
                    If TypeOf item Is ToolStripRadioButton AndAlso item IsNot Me Then CType(item, ToolStripRadioButton).Checked = False
                Next
            End If
            Checked = True
        End Sub
    End Class

    Public Class ContextMenuStripEx
        Inherits ContextMenuStrip

        Public Enum ContextMenuStyle
            [Default]
            Office2007
            Office2010
            Metro
            Office2016
        End Enum

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property MetroColor As Color
        Public Property Style As ContextMenuStyle
        Public Property ThemeName As String
    End Class

    Public Class GroupViewItem
        Public Property Text As String
        Public Property ImageIndex As Integer
        Public Property Visible As Boolean = True
        Public Property Tag As Object
        Public Property Name As String

        Public Sub New(text As String, imageIndex As Integer)
            Me.Text = text
            Me.ImageIndex = imageIndex
        End Sub

        Public Sub New(text As String, imageIndex As Integer, visible As Boolean, tag As Object, name As String)
            Me.New(text, imageIndex)
            Me.Visible = visible
            Me.Tag = tag
            Me.Name = name
        End Sub
    End Class

    ''' <summary>A list of items shown as buttons; a click selects the item.</summary>
    Public Class GroupView
        Inherits FlowLayoutPanel

        Public Class GroupViewItemCollection
            Inherits System.Collections.ObjectModel.Collection(Of GroupViewItem)
            Private ReadOnly vista As GroupView

            Public Sub New(vista As GroupView)
                Me.vista = vista
            End Sub

            Public Sub AddRange(items As GroupViewItem())
                For Each it In items
                    Add(it)
                Next
            End Sub

            Protected Overrides Sub InsertItem(index As Integer, item As GroupViewItem)
                MyBase.InsertItem(index, item)
                vista.Dibujar()
            End Sub

            Protected Overrides Sub RemoveItem(index As Integer)
                MyBase.RemoveItem(index)
                vista.Dibujar()
            End Sub

            Protected Overrides Sub ClearItems()
                MyBase.ClearItems()
                vista.Dibujar()
            End Sub
        End Class

        Private _selected As Integer

        Public Sub New()
            GroupViewItems = New GroupViewItemCollection(Me)
            AutoScroll = True
        End Sub

        Public ReadOnly Property GroupViewItems As GroupViewItemCollection
        Public Property LargeImageList As ImageList
        Public Property ButtonView As Boolean
        Public Property FlowView As Boolean
        Public Property ShowFlowViewItemText As Boolean
        Public Property TextWrap As Boolean
        Public Property ThemesEnabled As Boolean

        Public Property SelectedItem As Integer
            Get
                Return _selected
            End Get
            Set(value As Integer)
                _selected = value
                For i = 0 To Controls.Count - 1
                    CType(Controls(i), CheckBox).Checked = (i = value)
                Next
            End Set
        End Property

        Private Sub Dibujar()
            Controls.Clear()
            For i = 0 To GroupViewItems.Count - 1
                Dim it = GroupViewItems(i)
                Dim b As New CheckBox With {.Appearance = Appearance.Button, .Text = it.Text, .Visible = it.Visible,
                    .AutoSize = True, .Tag = i, .Checked = (i = _selected)}
                If LargeImageList IsNot Nothing AndAlso it.ImageIndex >= 0 AndAlso it.ImageIndex < LargeImageList.Images.Count Then
                    b.Image = LargeImageList.Images(it.ImageIndex)
                    b.TextImageRelation = TextImageRelation.ImageAboveText
                End If
                AddHandler b.Click, Sub(s, e) SelectedItem = CInt(CType(s, Control).Tag)
                Controls.Add(b)
            Next
        End Sub
    End Class

    Public Enum RibbonHeaderImage
        None
        Image
    End Enum

    Public Class RibbonPanel
        Inherits FlowLayoutPanel
        Public Property OfficeColorScheme As ToolStripEx.ColorScheme
        Public Property ScrollPosition As Integer
    End Class

    ''' <summary>A ribbon tab; its panel holds the tool strips.</summary>
    Public Class ToolStripTabItem
        Inherits ToolStripButton
        Public ReadOnly Property Panel As New RibbonPanel
        Public Property Position As Integer
    End Class

    Public Class RibbonHeader
        Private ReadOnly ribbon As RibbonControlAdv

        Public Sub New(ribbon As RibbonControlAdv)
            Me.ribbon = ribbon
        End Sub

        Public Sub AddMainItem(tab As ToolStripTabItem)
            tab.Panel.Dock = DockStyle.Fill
            ribbon.Controls.Add(tab.Panel)
        End Sub
    End Class

    Public Class RibbonSystemText
        Public Property QuickAccessDialogDropDownName As String
        Public Property RenameDisplayLabelText As String
    End Class

    ''' <summary>Ribbon bar: shows the panels of its tabs.</summary>
    Public Class RibbonControlAdv
        Inherits Panel
        Implements ISupportInitialize

        Public Sub New()
            Header = New RibbonHeader(Me)
            Dock = DockStyle.Top
        End Sub

        Public ReadOnly Property Header As RibbonHeader
        Public ReadOnly Property OfficeMenu As New ToolStripDropDown
        Public ReadOnly Property SystemText As New RibbonSystemText
        Public Property MenuButtonFont As Font
        Public Property MenuButtonText As String
        Public Property MenuButtonVisible As Boolean
        Public Property MenuColor As Color
        Public Property OfficeColorScheme As ToolStripEx.ColorScheme
        Public Property QuickPanelImageLayout As PictureBoxSizeMode
        Public Property RibbonHeaderImage As RibbonHeaderImage
        Public Property SelectedTab As ToolStripTabItem
        Public Property ShowQuickItemsDropDownButton As Boolean
        Public Property ShowRibbonDisplayOptionButton As Boolean
        Public Property TitleColor As Color

        Public Sub SetUseInQuickAccessMenu(item As ToolStripItem, use As Boolean)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RibbonForm
        Inherits Form

        Public Enum ColorSchemeType
            Blue
            Silver
            Black
            Managed
        End Enum

        Public Property ColorScheme As ColorSchemeType
        Public Property HelpButtonImage As Image
    End Class

End Namespace
