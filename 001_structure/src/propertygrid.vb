''' <summary>
''' Field initializers read the frmA and mainform status labels when an instance is created, so later
''' label changes are not shown.
''' </summary>
Public Class propertygrid
    ''' <summary>
    ''' Creating an instance needs label texts at least as long as the counts trimmed below,
    ''' otherwise String.Remove throws.
    ''' </summary>
    Public Sub New()
    End Sub

    Private _greetingText As String = "ECD " + "v" + My.Application.Info.Version.Major.ToString() + "." + My.Application.Info.Version.Minor.ToString() + "." + My.Application.Info.Version.Revision.ToString()
    ''' <summary>
    ''' Length - (Length - 12) is just 12, so this drops the first 12 characters and keeps the rest;
    ''' a 20-character label leaves its last 8. The three fields below do the same with 13, 7 and 6
    ''' characters.
    ''' </summary>
    Private _greetingText2 As String = frmA.Lbl1.Text.Remove(0, frmA.Lbl1.Text.Length - (frmA.Lbl1.Text.Length - 12))
    Private _greetingText3 As String = mainform.ToolStripStatusLabel1.Text.Remove(0, mainform.ToolStripStatusLabel1.Text.Length - (mainform.ToolStripStatusLabel1.Text.Length - 13))
    Private _greetingText4 As String = mainform.ToolStripStatusLabel3.Text.Remove(0, mainform.ToolStripStatusLabel3.Text.Length - (mainform.ToolStripStatusLabel3.Text.Length - 7))
    Private _greetingText5 As String = mainform.ToolStripStatusLabel5.Text.Remove(0, mainform.ToolStripStatusLabel5.Text.Length - (mainform.ToolStripStatusLabel5.Text.Length - 6))

    ''' <summary>
    ''' ReadOnly(True) makes a PropertyGrid show the value as read-only, though code can still call
    ''' the setter. With DefaultValue(""), the grid shows any non-empty value as changed, in bold.
    ''' All five properties share the Properties category.
    ''' </summary>
    <System.ComponentModel.CategoryAttribute("Properties"),
   System.ComponentModel.DefaultValueAttribute(""),
   System.ComponentModel.ReadOnly(True)>
    Public Property ApplicationName() As String
        Get
            Return _greetingText
        End Get
        Set
            _greetingText = Value
        End Set
    End Property


    <System.ComponentModel.CategoryAttribute("Properties"),
       System.ComponentModel.DefaultValueAttribute(""),
       System.ComponentModel.ReadOnly(True)>
    Public Property EcdSerial() As String
        Get
            Return _greetingText2
        End Get
        Set
            _greetingText2 = Value
        End Set
    End Property

    <System.ComponentModel.CategoryAttribute("Properties"),
  System.ComponentModel.DefaultValueAttribute(""),
  System.ComponentModel.ReadOnly(True)>
    Public Property EtabsVersion() As String
        Get
            Return _greetingText3
        End Get
        Set
            _greetingText3 = Value
        End Set
    End Property

    <System.ComponentModel.CategoryAttribute("Properties"),
System.ComponentModel.DefaultValueAttribute(""),
System.ComponentModel.ReadOnly(True)>
    Public Property Unit() As String
        Get
            Return _greetingText4
        End Get
        Set
            _greetingText4 = Value
        End Set
    End Property

    <System.ComponentModel.CategoryAttribute("Properties"),
System.ComponentModel.DefaultValueAttribute(""),
System.ComponentModel.ReadOnly(True)>
    Public Property DesignCode() As String
        Get
            Return _greetingText5
        End Get
        Set
            _greetingText5 = Value
        End Set
    End Property

End Class
