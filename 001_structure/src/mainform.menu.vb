''' <summary>
''' The Tools menu entries of the forms that have no button of their own, and the simulated right
''' click that opens a button's menu.
''' </summary>
Partial Class mainform
    ''' <summary>
    ''' Adds five Tools entries to ContextMenuStrip2 when the form loads, each opening its own form
    ''' modally, so the main window waits until that form closes. SendRightButtonUp finds the
    ''' control behind a window handle and shows that control's own context menu at the given point.
    ''' </summary>
    Friend WithEvents SlabToolStripMenuItem As New ToolStripMenuItem
    Friend WithEvents PunchToolStripMenuItem As New ToolStripMenuItem
    Friend WithEvents SafeToolStripMenuItem As New ToolStripMenuItem
    Friend WithEvents SapToolStripMenuItem As New ToolStripMenuItem
    Friend WithEvents MergeToolStripMenuItem As New ToolStripMenuItem

    Private Sub mainform_menu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Val turns a non-numeric Language into 0, so it also gets the English captions; every
        ' other number gets the Persian ones.
        Dim english As Boolean = Val(_Data.Language) = 0
        SlabToolStripMenuItem.Text = If(english, "Draw slabs", "ترسیم دال ها")
        PunchToolStripMenuItem.Text = If(english, "Punching shear", "برش پانچ")
        SafeToolStripMenuItem.Text = If(english, "SAFE foundations", "فونداسیون SAFE")
        SapToolStripMenuItem.Text = If(english, "SAP2000 to ETABS", "تبدیل SAP2000 به ETABS")
        MergeToolStripMenuItem.Text = If(english, "Merge design outputs", "ادغام خروجی های طراحی")
        ' The separator goes first so these five entries stand apart from the items the strip
        ' already holds.
        ContextMenuStrip2.Items.AddRange(New ToolStripItem() {New ToolStripSeparator, SlabToolStripMenuItem, PunchToolStripMenuItem, SafeToolStripMenuItem, SapToolStripMenuItem, MergeToolStripMenuItem})
    End Sub

    Private Sub SlabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlabToolStripMenuItem.Click
        ' Each handler below calls ShowDialog on the default form instance, so the same form
        ' object is shown again on the next click.
        slab.ShowDialog()
    End Sub

    Private Sub PunchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PunchToolStripMenuItem.Click
        punch.ShowDialog()
    End Sub

    Private Sub SafeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SafeToolStripMenuItem.Click
        safe_frmsafe.ShowDialog()
    End Sub

    Private Sub SapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SapToolStripMenuItem.Click
        sap_to_etabs.ShowDialog()
    End Sub

    Private Sub MergeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MergeToolStripMenuItem.Click
        merge_output.ShowDialog()
    End Sub

    ''' <summary>A right press alone shows nothing; the button's menu opens on the release.</summary>
    Private Sub SendRightButtonDown(ByVal hWnd As IntPtr, ByVal x As Integer, ByVal y As Integer)
    End Sub

    Private Sub SendRightButtonUp(ByVal hWnd As IntPtr, ByVal x As Integer, ByVal y As Integer)
        Dim button As Control = Control.FromHandle(hWnd)
        ' The point x,y is taken relative to the control's own top-left corner; a control without
        ' a ContextMenuStrip shows nothing.
        If button.ContextMenuStrip IsNot Nothing Then button.ContextMenuStrip.Show(button, New Point(x, y))
    End Sub
End Class
