' Stand-in for the DevComponents DotNetBar control library, which can't be had here: plain
' WinForms controls with only the members this program calls. Styles and colour tables are kept
' but not drawn.
Namespace DevComponents.DotNetBar

    Public Enum eDotNetBarStyle
        Office2000
        OfficeXP
        Office2003
        VS2005
        Office2007
        Office2010
        StyleManagerControlled
    End Enum

    Public Enum eButtonColor
        Orange
        OrangeWithBackground
        Magenta
        BlueOrb
    End Enum

    Public Enum eCornerType
        Square
        Rounded
    End Enum

    Public Enum eTooltipColor
        Office2007
    End Enum

    Public Enum eStyle
        Office2007Blue
        Office2010Blue
    End Enum

    Public Enum eDockSide
        None
        Top
    End Enum

    ''' <summary>The border and background settings a designer sets on a DotNetBar control.</summary>
    Public Class ElementStyle
        Public Property [Class] As String = ""
        Public Property CornerType As eCornerType
    End Class

    Public Class ButtonX
        Inherits Button
        Public Property Style As eDotNetBarStyle
        Public Property ColorTable As eButtonColor
        Public Property Tooltip As String = ""
    End Class

    Public Class LabelX
        Inherits Label
        Public Property Style As eDotNetBarStyle
        Public ReadOnly Property BackgroundStyle As New ElementStyle
    End Class

    ''' <summary>A tool-bar button: a component with a text, an image and a Click event.</summary>
    Public Class ButtonItem
        Inherits System.ComponentModel.Component
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Image As Image
        ''' <summary>
        ''' No code in this stub raises Click, so handlers attached to a ButtonItem never run,
        ''' unlike DotNetBar, where clicking the item on its bar raises the event.
        ''' </summary>
        Public Event Click As EventHandler
    End Class

    Public Class LabelItem
        Inherits System.ComponentModel.Component
        Public Property Name As String = ""
        Public Property Text As String = ""
    End Class

    Public Class Bar
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize
        Public Property Style As eDotNetBarStyle
        Public Property Stretch As Boolean
        Public Property DockSide As eDockSide
        Public Property AntiAlias As Boolean
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class StyleManager
        Inherits System.ComponentModel.Component
        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub
        ''' <summary>
        ''' ManagerStyle is only stored here, whereas DotNetBar's StyleManager restyles the controls
        ''' that follow it when this value is set.
        ''' </summary>
        Public Property ManagerStyle As eStyle
    End Class

    Public Class SuperTooltipInfo
        Public ReadOnly HeaderText, FooterText, BodyText As String
        Public Sub New(headerText As String, footerText As String, bodyText As String, bodyImage As Image, footerImage As Image, color As eTooltipColor, Optional bodyImageFromText As Boolean = False, Optional customSize As Boolean = False, Optional size As Size = Nothing)
            Me.HeaderText = headerText
            Me.FooterText = footerText
            Me.BodyText = bodyText
        End Sub
    End Class

    ''' <summary>Shows each control's tooltip body as a plain WinForms tooltip.</summary>
    Public Class SuperTooltip
        Inherits System.ComponentModel.Component
        Private ReadOnly tip As New ToolTip
        Public Property DefaultFont As Font
        Public Sub SetSuperTooltip(control As Control, info As SuperTooltipInfo)
            ' The header and footer texts of info are dropped in this stub, while DotNetBar shows
            ' them above and below the body text.
            tip.SetToolTip(control, info.BodyText)
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    Public Class TextBoxX
        Inherits TextBox
        Public ReadOnly Property Border As New ElementStyle
    End Class

    ''' <summary>A combo box that draws its items' text itself where the designer makes it owner-drawn.</summary>
    Public Class ComboBoxEx
        Inherits ComboBox
        Public Property Style As eDotNetBarStyle

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 Then TextRenderer.DrawText(e.Graphics, Items(e.Index).ToString(), e.Font, e.Bounds.Location, e.ForeColor)
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

End Namespace

Namespace DevComponents.Editors

    Public Class ComboItem
        Inherits System.ComponentModel.Component
        Public Property Text As String = ""
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

End Namespace
