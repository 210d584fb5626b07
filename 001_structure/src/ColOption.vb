' Declares a Windows Forms dialog's controls, a grid, three check boxes and three DotNetBar
' buttons, as WithEvents fields so that methods with Handles clauses can receive their events.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ColOption
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DG_story As System.Windows.Forms.DataGridView
    Friend WithEvents chk_khamut_dasti As System.Windows.Forms.CheckBox
    Friend WithEvents chk_col_malay As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents chk_col_in_box As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Starts as False, the default value of an uninitialized Boolean field.
    ''' </summary>
    Dim first_time_load As Boolean

End Class
