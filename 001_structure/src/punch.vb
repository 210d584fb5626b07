''' <summary>
''' Checks two-way punching shear around a column on a Windows form. The column position picked in
''' the combo box sets the αs factor and the formula for the critical perimeter. Depth d is kept
''' equal to thickness minus cover whenever either box changes. On the button click,
''' punch_calculation loads the inputs into the shared class fields, and the click handler then
''' compares Vu with Vc, flags a ratio above 1 and writes a step-by-step report from those same
''' fields.
''' </summary>
Public Class punch
    Dim b0, a, b, d, DL, LL, Exy, alfa, Pu, K, Vu, Vc, fc, phi As Single

    Private Sub punch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim interior As String = "ستون میانی"
        Dim corner As String
        Dim exterior As String = "ستون کناری"
        corner = "ستون گوشه"
        combo_col_situ.Items.Clear()
        combo_col_situ.Items.Add(interior)
        combo_col_situ.Items.Add(exterior)
        combo_col_situ.Items.Add(corner)
        ' Moving the selection from none to index 0 raises SelectedIndexChanged, so αs is filled
        ' with 20 when the form opens.
        combo_col_situ.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Index 0, 1 and 2 give αs values of 20, 15 and 10; the integers are implicitly converted to
    ''' text.
    ''' </summary>
    Private Sub combo_col_situ_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_col_situ.SelectedIndexChanged
        Select Case combo_col_situ.SelectedIndex
            Case 0
                txt_alfa.Text = 20
            Case 1
                txt_alfa.Text = 15
            Case 2
                txt_alfa.Text = 10
        End Select
    End Sub

    Private Sub TextBoxX4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_h.TextChanged
        ' Val returns 0 for a blank or non-numeric box, so d equals h until a cover is entered.
        txt_d.Text = Val(txt_h.Text) - Val(txt_cover.Text)
    End Sub
    Private Sub txt_cover_TextChanged(sender As Object, e As EventArgs) Handles txt_cover.TextChanged
        txt_d.Text = Val(txt_h.Text) - Val(txt_cover.Text)
    End Sub

    Private Sub punch_calculation()
        ' Values are read again on every calculation, so edits made after the last click are
        ' picked up.
        alfa = Val(txt_alfa.Text)
        a = Val(txt_a.Text)
        b = Val(txt_b.Text)
        d = Val(txt_d.Text)
        DL = Val(txt_dl.Text)
        LL = Val(txt_ll.Text)
        Exy = Val(txt_e.Text)
        fc = Val(txt_fc.Text)
        phi = 0.6
        ' Indices follow the item order set in punch_load: interior, exterior, corner.
        Select Case combo_col_situ.SelectedIndex
            Case 0
                ' Interior example: a = b = 400 and d = 200 give b0 = 2·600 + 2·600 = 2400 mm.
                b0 = 2 * (a + d) + 2 * (b + d)
            Case 1
                b0 = (a + d) + 2 * (b + d / 2)
            Case 2
                b0 = (a + d / 2) + (b + d / 2)
        End Select

        ' Example: DL = 500 and LL = 200 with E = 0 give 925 against 740, so Pu = 925 kN.
        Dim Pu_1 As Single = 1.25 * DL + 1.5 * LL
        Dim Pu_2 As Single = DL + 1.2 * LL + 1.2 * Exy
        Pu = Math.Max(Pu_1, Pu_2)

        ' The long side is divided by the short side, so the ratio is at least 1 and k1 lies
        ' between 1 and 3.
        Dim k1 As Single = 1 + 2 / (Math.Max(a, b) / Math.Min(a, b))
        Dim k2 As Single = 1 + alfa * (d / b0)
        Dim k3 As Single = 2
        ' 10000 is a starting value above any factor, and each following If keeps the smaller one.
        K = 10000
        If k1 <= K Then
            K = k1
        End If
        If k2 <= K Then
            K = k2
        End If
        If k3 <= K Then
            K = k3
        End If

        ' Multiplying kN by 1000 gives N, and dividing by mm² gives MPa.
        Vu = Pu * 1000 / (b0 * d)
        ' With K = 2 and fc = 25, Vc = 2·0.2·0.6·5 = 1.2 MPa.
        Vc = (K * (0.2 * phi * fc ^ (1 / 2)))
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        punch_calculation()
        ' The calculation must run first, because the ratio and the report read the fields that it
        ' fills.
        TextBoxX1.Text = Math.Round(Vu / Vc, 3)
        If Val(Vu / Vc) > 1 Then
            LabelX20.ForeColor = Color.Red
            LabelX20.Text = "برش پانج جوابگو نمیباشد"
        Else
            LabelX20.Text = ""
        End If
        ' The report rebuilds the formulas as text from the same fields and switches on the same
        ' combo index used for b0.
        txtr.Text = "ECD - Punching Shear Control - www.bravovia.example"
        txtr.Text = txtr.Text & vbCrLf & combo_col_situ.Text
        txtr.Text = txtr.Text & vbCrLf & "αs=" & alfa
        txtr.Text = txtr.Text & vbCrLf & "Loads:DL=" & DL & ", LL=" & LL & ", E=" & Exy & " (KN)"
        txtr.Text = txtr.Text & vbCrLf & "a=" & a & " ,b=" & b & " ,d=" & d & " (mm)-f'c=" & txt_fc.Text & " N/mm^2"
        txtr.Text = txtr.Text & vbCrLf & "محیط پانچ "
        Select Case combo_col_situ.SelectedIndex
            Case 0
                txtr.Text = txtr.Text & "b0 = 2 * (a + d) + 2 * (b + d)=" & b0
            Case 1
                txtr.Text = txtr.Text & "b0 = (a + d) + 2 * (b + (d / 2))=" & b0
            Case 2
                txtr.Text = txtr.Text & "b0 = (a + (d / 2)) + (b + (d / 2))=" & b0
        End Select
        txtr.Text = txtr.Text & vbCrLf & "Pu=max{1.25 * DL + 1.5 * LL , DL + 1.2 * LL + 1.2 * E}=" & Pu
        txtr.Text = txtr.Text & vbCrLf & "K=min{1 + (2 / (a / b)) , 1 + (αs * (d / b0)) , 2}=" & K
        txtr.Text = txtr.Text & vbCrLf & "Vu = (Pu * 1000) / (b0 * d)=" & Math.Round(Vu, 3) & " MPa"
        txtr.Text = txtr.Text & vbCrLf & "Vc = (K * (0.2 * phi * (√fc)))=" & Math.Round(Vc, 3) & " MPa"
        txtr.Text = txtr.Text & vbCrLf & "Vu/Vc=" & Math.Round(Vu / Vc, 3)
        If Val(Vu / Vc) > 1 Then
            txtr.Text = txtr.Text & ">1"
        Else
            txtr.Text = txtr.Text & "<1"
        End If
        If Val(Vu / Vc) > 1 Then
            txtr.Text = txtr.Text & vbCrLf & "برش پانج جوابگو نمیباشد"
        Else
            txtr.Text = txtr.Text & vbCrLf & "OK"
        End If
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Close()
    End Sub
End Class
