Public Class PunchTests
    ' Opens the form, types the values (a, b, H, cover, DL, LL, E, f'c), presses Calculate and
    ' returns the ratio, the report, the warning and alfa.
    Private Function Calculate(values() As String, Optional position As Integer = -1) As String()
        Dim f As punch = [structure].My.MyProject.Forms.punch
        f.Show()
        If position >= 0 Then f.combo_col_situ.SelectedIndex = position
        Dim boxes() As TextBox = {f.txt_a, f.txt_b, f.txt_h, f.txt_cover, f.txt_dl, f.txt_ll, f.txt_e, f.txt_fc}
        For i As Integer = 0 To boxes.Length - 1
            boxes(i).Text = values(i)
        Next
        f.ButtonX1.PerformClick()
        Dim shown() As String = {f.TextBoxX1.Text, f.txtr.Text, f.LabelX20.Text, f.txt_alfa.Text}
        f.Close()
        Return shown
    End Function

    <Fact>
    Public Sub InteriorColumnPassesWithTheFormsStressAndCapacity()
        ' d = 300, b0 = 2800, Pu = 1.25*300 + 1.5*100 = 525, Vu = 525000/840000 = 0.625 MPa;
        ' K = min(3, 1 + 20*300/2800, 2) = 2, Vc = 2*0.2*0.6*5 = 1.2 MPa.
        Dim r() As String = Calculate({"400", "400", "330", "30", "300", "100", "0", "25"})
        Assert.Equal("0.521", r(0))
        Assert.Contains("b0 = 2 * (a + d) + 2 * (b + d)=2800", r(1))
        Assert.Contains("Vu = (Pu * 1000) / (b0 * d)=0.625 MPa", r(1))
        Assert.Contains("Vc = (K * (0.2 * phi * (√fc)))=1.2 MPa", r(1))
        Assert.EndsWith(vbCrLf & "OK", r(1))
        Assert.Equal("", r(2))
    End Sub

    <Fact>
    Public Sub ANarrowColumnTakesItsLongOverShortSide()
        ' a = 100, b = 400: k1 = 1 + 2/4 = 1.5 governs, Vc = 1.5*0.2*0.6*5 = 0.9 MPa; b0 = 2200,
        ' Vu = 525000/660000 = 0.795 MPa.
        Dim r() As String = Calculate({"100", "400", "330", "30", "300", "100", "0", "25"})
        Assert.Contains("Vc = (K * (0.2 * phi * (√fc)))=0.9 MPa", r(1))
        Assert.Equal("0.884", r(0))
    End Sub

    <Fact>
    Public Sub HeavyLoadFailsTheCheck()
        ' d = 220, b0 = 2480, Pu = 1200, Vu = 2.199 MPa against Vc = 1.2 MPa.
        Dim r() As String = Calculate({"400", "400", "250", "30", "600", "300", "0", "25"})
        Assert.Equal("1.833", r(0))
        Assert.Contains("Vu/Vc=1.833>1", r(1))
        Assert.Equal("برش پانج جوابگو نمیباشد", r(2))
        Assert.EndsWith("برش پانج جوابگو نمیباشد", r(1))
    End Sub

    <Fact>
    Public Sub EmptySeismicLoadCountsAsZeroAtACornerColumn()
        ' Corner: alfa = 10, d = 200, b0 = 500 + 500 = 1000; with no E, Pu = max(1.25*100 + 1.5*50,
        ' 100 + 1.2*50) = 200, Vu = 1 MPa; K = min(3, 1 + 10*200/1000, 2) = 2, Vc = 1.2 MPa.
        Dim r() As String = Calculate({"400", "400", "230", "30", "100", "50", "", "25"}, 2)
        Assert.Equal("10", r(3))
        Assert.Contains("Loads:DL=100, LL=50, E=0 (KN)", r(1))
        Assert.Contains("b0 = (a + (d / 2)) + (b + (d / 2))=1000", r(1))
        Assert.Contains("Pu=max{1.25 * DL + 1.5 * LL , DL + 1.2 * LL + 1.2 * E}=200", r(1))
        Assert.Equal("0.833", r(0))
    End Sub
End Class
