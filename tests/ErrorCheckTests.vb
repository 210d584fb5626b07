''' <summary>
''' Tools → Check errors on the sample project of WallTests: columns C1/C2 are designed (C50X50),
''' C3/C4 checked (C50X50C, R-3-3 of 20 mm bars, 25.1 cm² against the 1% minimum of 25 cm²).
''' </summary>
Public Class ErrorCheckTests
    ''' <summary>Opens error1 as the menu does and returns its rows as "type | name | story | error".</summary>
    Private Shared Function CheckErrors() As List(Of String)
        _Data.error_bottom_clicked = True
        [structure].My.MyProject.Forms.error1 = Nothing
        Dim f = [structure].My.MyProject.Forms.error1
        Dim rows As New List(Of String)
        Dim shown As EventHandler = Sub()
                                        For Each r As DataGridViewRow In f.DG1.Rows
                                            rows.Add(String.Join(" | ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value))))
                                        Next
                                        ' An empty list closes without the reminder box.
                                        f.DG1.Rows.Clear()
                                        f.Close()
                                    End Sub
        AddHandler f.Shown, shown
        f.ShowDialog()
        RemoveHandler f.Shown, shown
        Return rows
    End Function

    <Fact>
    Public Sub EachFaultOfTheProjectIsListedOnceInBothLanguages()
        WallTests.LoadProject(Function(l)
                                  ' C1 on STORY1 needs 160 cm², over 6% of 50x50.
                                  If l.Contains("STORY1     C1") Then Return l.Replace("31.500", "160.000")
                                  ' C2 on STORY1 exceeds the maximum at its top, in a row past the
                                  ' column count; C2 on STORY2 is missing from the design text.
                                  If l.Contains("STORY1     C2") And l.Contains(" 300 ") Then Return "        STORY1     C2     C50X50       300   Reinforcing required exceeds maximum allowed"
                                  If l.Contains("STORY2     C2") Then Return ""
                                  ' No pier section.
                                  If l.StartsWith("$ PIER/SPANDREL") Or l.Contains("PIERNAME") Then Return ""
                                  ' A combination name longer than 7 characters, on its two lines.
                                  Return l.Replace("DCON1", "DCONCRETE1")
                              End Function)
        ' B1 on STORY2 has two Ø14 through at top and bottom, as the beam sheet leaves it: 3.08
        ' cm² meets the two-bar rule.
        _Data.BeamLine(1, 45) = "3.08"
        _Data.BeamLine(1, 46) = "3.08"
        Dim language = _Data.Language
        _Data.Language = "0"
        Assert.Equal({"COMBO | DCONCRETE1 | - | Character lenght of Combo DCONCRETE1 is more than maximum allowed. Maximum character allowed for combo name is 7.",
                      "Column | C2 | STORY1 | Reinforcing required exceeds maximum allowed",
                      "Column | C2 | STORY2 | Compression bar area =0 < 0.01* Total section Area = 25",
                      "Column | C1 | STORY1 | Compression bar area =160 > 0.06* Total section Area= 150"}, CheckErrors())
        _Data.Language = "1"
        Dim persian = CheckErrors()
        _Data.Language = language
        Assert.Equal(4, persian.Count)
        Assert.Equal("Column | C1 | STORY1 | سطح مقطع آرماتور فشاری =160 > 0.06* سطح مقطع کل = 150", persian(3))
    End Sub

    <Fact>
    Public Sub CleanProjectGivesNoRowAndTheMainWindowComesBack()
        WallTests.LoadProject()
        Dim main = [structure].My.MyProject.Forms.mainform
        main.Enabled = False
        ' Without the menu's flag only the names are checked: none is listed, so error1 closes
        ' itself while it loads.
        _Data.error_bottom_clicked = False
        [structure].My.MyProject.Forms.error1 = Nothing
        Dim f = [structure].My.MyProject.Forms.error1
        f.ShowDialog()
        Assert.True(main.Enabled)
        error1_M.error1_check()
        Assert.Equal(0, f.DG1.RowCount)
    End Sub
End Class
