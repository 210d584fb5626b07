' Designer-generated partial half of a Windows Forms window, declaring its toolbar items alongside
' integer and double fields that the rest of the class works with.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Beamstory
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach to these toolbar items through Handles clauses.
    ''' </summary>
    Friend WithEvents LabelItem4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Public, so code outside the form can read or set these counts directly; each starts at zero.
    ''' </summary>
    Public N_sum_Li_beam As Integer
    Public N_sum_Li_beam_help As Integer
    Public nTaghviati_user_beam As Integer

    Public n_overlap_beam As Integer
    ''' <summary>
    ''' Dim at class level makes these four Doubles private to the form, each starting at zero.
    ''' </summary>
    Dim ckadr_H, ckadr_W, ckadr_n, ckadr_d As Double

End Class
