' Stand-in for Syncfusion's Windows Forms base controls (Syncfusion.Windows.Forms), on plain Windows Forms.
Imports System.ComponentModel

Namespace Syncfusion.Windows.Forms

    Public Enum ButtonAppearance
        Classic
        Office2000
        OfficeXP
        Office2003
        WindowsXP
        Office2007
        Office2010
        Metro
        Office2016
    End Enum

    Public Enum Office2010Theme
        Blue
        Silver
        Black
        Managed
    End Enum

    Public Enum Office2007Theme
        Blue
        Silver
        Black
        Managed
    End Enum

    Public Enum ButtonAdvBorderStyle
        None
        Flat
        ThreeD
        Rectangular
        RoundedCorner
        RoundedCorners
    End Enum

    Public Enum GridVisualStyles
        SystemTheme
        Office2007Blue
        Office2007Black
        Office2007Silver
        Office2010Blue
        Office2010Black
        Office2010Silver
        Metro
    End Enum

    Public Enum OfficeScrollBars
        None
        Office2007
        Office2010
        Metro
    End Enum

    Public Enum ColorStyles
        None
        UseStaticColors
        Office2007
        Office2007Black
        Metro
        CornflowerBlue
    End Enum

    Public Enum ViewType
        None
        Normal
        Chart
        Column
        Bar
        Stacked
        DotLine
        Chart2D
    End Enum

    Public Enum BannerTextMode
        EditMode
        FocusMode
    End Enum

    ''' <summary>Button with the vendor's look; here a plain Button whose styling properties are kept.</summary>
    Public Class ButtonAdv
        Inherits Button
        Public Property Appearance As ButtonAppearance
        Public Property UseVisualStyle As Boolean
        Public Property BeforeTouchSize As Size
        Public Property Office2010ColorScheme As Office2010Theme
        Public Property Office2007ColorScheme As Office2007Theme
        Public Property ThemeName As String
        Public Property BorderStyleAdv As ButtonAdvBorderStyle
        Public Property ComboEditBackColor As Color
        Public Property PushButton As Boolean
        Public Property MetroColor As Color
    End Class

    Public Class CaptionImage
        Public Property Name As String
        Public Property Image As Image
        Public Property Location As Point
        Public Property Size As Size
    End Class

    Public Class CaptionImageCollection
        Inherits System.Collections.ObjectModel.Collection(Of CaptionImage)
    End Class

    ''' <summary>Form with a coloured caption bar; here a plain Form keeping the caption settings.</summary>
    Public Class MetroForm
        Inherits Form
        Public Property CaptionBarColor As Color
        Public Property CaptionForeColor As Color
        Public Property CaptionFont As Font
        Public Property BorderColor As Color
        Public Property BorderThickness As Integer
        Public Property MetroColor As Color
        Public ReadOnly Property CaptionImages As New CaptionImageCollection
    End Class

    ''' <summary>
    ''' ColorScheme, CaptionForeColor and UseOffice2007SchemeBackColor are only stored, and the form
    ''' keeps the plain Windows Forms frame. Syncfusion's Office2007Form paints its caption and
    ''' border in the chosen scheme.
    ''' </summary>
    Public Class Office2007Form
        Inherits Form
        Public Property ColorScheme As Office2007Theme
        Public Property CaptionForeColor As Color
        Public Property UseOffice2007SchemeBackColor As Boolean
    End Class

    ''' <summary>A button that asks for a colour and raises ColorSelected.</summary>
    Public Class ColorPickerButton
        Inherits Button
        Public Property SelectedColor As Color
        Public Event ColorSelected As EventHandler

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Using d As New ColorDialog With {.Color = SelectedColor}
                If d.ShowDialog(Me) <> DialogResult.OK Then Return
                SelectedColor = d.Color
            End Using
            RaiseEvent ColorSelected(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class BannerTextInfo
        Public Property Text As String
        Public Property Visible As Boolean
        Public Property Font As Font
        Public Property Mode As BannerTextMode
    End Class

    ' Keeps the hint text of each text box; the hint is not drawn here.
    Public Class BannerTextProvider
        Inherits Component
        Private ReadOnly textos As New Dictionary(Of Control, BannerTextInfo)

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub SetBannerText(control As Control, info As BannerTextInfo)
            textos(control) = info
        End Sub
    End Class

End Namespace
