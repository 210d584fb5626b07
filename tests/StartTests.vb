Imports [structure].My

Public Class StartTests
    <Fact>
    Public Sub TheLanguageChosenInTheDialogIsWrittenAndReadBack()
        Dim dialog As New language_f
        dialog.Show()
        dialog.R_F.Checked = True
        dialog.Button1.PerformClick()
        Assert.Equal("1", _Data.Language)
        ' Clearing the value means the next assertion can only pass if la_read reads back what
        ' Button1 stored.
        _Data.Language = ""
        la_read()
        Assert.Equal(1, Val(_Data.Language))
    End Sub

    <Fact>
    Public Sub TheAboutBoxShowsTheProgramAndTheLoadedProject()
        ' The about box is expected to cut "Etabs Version" off this label to get 9.7.4.
        MyProject.Forms.mainform.ToolStripStatusLabel1.Text = "Etabs Version9.7.4"
        MyProject.Forms.frmA.Show()
        Dim about As [structure].propertygrid = MyProject.Forms.frmA.PropertyGrid1.SelectedObject
        Assert.Equal(MyProject.Forms.frmA.Lbl1.Text.Substring("ECD Serial :".Length), about.EcdSerial)
        MyProject.Forms.frmA.Close()
        Assert.StartsWith("ECD v", about.ApplicationName)
        Assert.Equal("9.7.4", about.EtabsVersion)
    End Sub

    <Fact>
    Public Sub TheLicenceCheckRefusesWithoutAValidCode()
        ' Other tests set kamya True; resetting it lets the last assertion show the check refused.
        MyProject.Forms.mainform.kamya = False
        Dim check As New register
        check.kam_se_ch_ini()
        ' The serial box is filled with a 32-character code.
        Assert.Equal(32, check.txtserial.Text.Length)
        Assert.False(MyProject.Forms.mainform.kamya)
    End Sub
End Class
