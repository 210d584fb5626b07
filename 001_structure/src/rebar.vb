' Builds a rebar picker from the "$ REBAR DEFINITIONS" section of the text lines in E2kL, showing
' fields 2, 4 and 6 of each definition in three lists that stay on the same row. The user copies
' values from Li3 into the working lists Li4 and Li5. Button4 sizes each ColumnLine row marked
' "DESIGN" using the diameters in Li4, writes the results back, calls
' Lineassignm1.story_down_ghotrearmator and closes the form.
Imports System.Text.RegularExpressions
Imports System.Math
Public Class rebar
    Private Sub rebar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lange()
        Li1.MultiColumn = True
        Li2.MultiColumn = True
        Li3.MultiColumn = True
        Li1.Items.Clear()
        Li2.Items.Clear()
        Li3.Items.Clear()
        Dim i, j, k As Integer
        Dim str1 As String, Str1d(999) As String
        Dim fidx As Single, rBase As Single
        Dim matsplit As Object = ""
        Dim r1 As String = ""
        fidx = 0.0
        rBase = 0.0
        k = 0
        ' Finds i1F, the first line whose nonblank tokens begin "$ REBAR DEFINITIONS"; if there is
        ' none, i1F keeps its earlier value.
        For i = 0 To Ne2k
            matsplit = Split(E2kL(i), " ")
            j = 0
            For Each str1 In matsplit
                If str1 <> "" Then
                    j = j + 1
                    Str1d(j) = str1
                End If
            Next str1
            If Str1d(1) = "$" Then
                If Str1d(2) = "REBAR" And Str1d(3) = "DEFINITIONS" Then
                    i1F = i
                    Exit For
                End If
            End If
        Next i
        ' i2E becomes the next line holding a "$" token, where the following section starts; the
        ' parsed rows lie strictly between i1F and i2E.
        For i = i1F + 1 To Ne2k
            matsplit = Split(E2kL(i), " ")
            For Each str1 In matsplit
                If str1 <> "" Then
                    If str1 = "$" Then
                        i2E = i
                        GoTo aa
                    End If
                End If
            Next str1
        Next i
aa:
        For i = i1F + 1 To i2E - 1
            If E2kL(i) <> "" Then
                ' The capture group keeps a quoted name as one token, whose quotes are trimmed
                ' below, while whitespace splits the rest. Empty pieces are skipped, so j counts
                ' only real fields, and E2kw rows start at 1.
                matsplit = Regex.Split(E2kL(i), "(""[^""]*"")|\s")
                j = 0
                For Each str1 In matsplit
                    If str1 <> "" Then
                        j = j + 1
                        If k < j Then k = j
                        Str1d(j) = str1.Trim(Chr(34))
                        E2kw(i - i1F, j) = Str1d(j)
                    End If
                Next str1
            End If
        Next i
        ' For example, a header at 10 and the next "$" at 15 parse rows 1–4, but only rows 1–3 are
        ' listed.
        For i = 1 To i2E - 1 - i1F - 1
            Li1.Items.Add(E2kw(i, 2).Trim(Chr(34)))
            Li2.Items.Add(E2kw(i, 4))
            Li3.Items.Add(E2kw(i, 6))
        Next i
        ' Selecting index 0 raises an error when the lists are empty, and that error is ignored.
        On Error Resume Next
        Li1.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Each list's handler copies its index to the other two, so a pick in any list selects the
    ''' same row in all three.
    ''' </summary>
    Private Sub Li1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Li1.SelectedIndexChanged
        Li2.SelectedIndex = Li1.SelectedIndex
        Li3.SelectedIndex = Li1.SelectedIndex
    End Sub
    Private Sub Li2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Li2.SelectedIndexChanged
        Li1.SelectedIndex = Li2.SelectedIndex
        Li3.SelectedIndex = Li2.SelectedIndex
    End Sub
    Private Sub Li3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Li3.SelectedIndexChanged
        Li1.SelectedIndex = Li3.SelectedIndex
        Li2.SelectedIndex = Li3.SelectedIndex
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo aa
        Li4.Items.Add(Li3.SelectedItem)
        Exit Sub
aa:     MsgBox(Err.Description)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo aa
        ' Li4 is never emptied by this button; the last entry stays.
        If Li4.Items.Count = 1 Then Exit Sub
        Li4.Items.Remove(Li4.SelectedItem)
        Exit Sub
aa:     MsgBox(Err.Description)
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim as1, as2, Asw, avp, N1, as3, BB1, as4, as5, MIN As Single
        ' ColumnLine(N1, 27) is the target area for the column; each Li4 entry is read as a
        ' diameter.
        For N1 = 1 To nCol
            If ColumnLine(N1, 22) = "DESIGN" Then
                as4 = ColumnLine(N1, 27)
                as1 = 0
                For BB1 = 1 To Li4.Items.Count
                    Li4.SelectedIndex = BB1 - 1
                    Asw = (Li4.SelectedItem)
                    avp = (PI * ((Asw / 2) ^ 2))
                    ' Rounding to two decimals first lets a ratio like 4.002 count as 4 bars
                    ' instead of 5.
                    as2 = Round((as4 / avp), 2)
                    If Int(as2) <> as2 Then as2 = Int(as2) + 1
                    ' Raises the count to the next multiple of 4.
                    Do
                        If as2 / 4 - CDbl(as2) \ 4 = 0 Then Exit Do
                        as2 += 1
                    Loop
                    ' Example: area 2000 with diameter 20 gives avp ≈ 314.16, ratio 6.37, 7 bars,
                    ' then 8 bars, totalling ≈ 2513. Diameter 25 gives 5 bars, then 8, totalling ≈
                    ' 3927, so 20 is kept.
                    If as1 = 0 Then : as3 = as2 : MIN = Asw
                    End If
                    as5 = as2 * avp
                    ' A diameter replaces the current choice when its total area is not above that
                    ' of the current choice. The first diameter is always taken.
                    If as1 = 0 Or as5 <= as1 Then : as3 = as2 : MIN = Asw : as1 = as5
                    End If
                Next BB1
                ' For the 8-bar result above, columns 17 and 18 both get 8/4 + 1 = 3.
                ColumnLine(N1, 17) = as3 / 4 + 1
                ColumnLine(N1, 18) = as3 / 4 + 1
                ColumnLine(N1, 21) = MIN
            End If
        Next N1
        Lineassignm1.story_down_ghotrearmator()
        Me.Close()
        Exit Sub
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        On Error GoTo aa
        Li5.Items.Add(Li3.SelectedItem)
        Return
aa:     MsgBox(Err.Description)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        On Error GoTo aa
        If Li5.Items.Count = 1 Then Return
        Li5.Items.Remove(Li5.SelectedItem)
        Return
aa:     MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' Sets English label text when Language is 0; the value 1 changes nothing.
    ''' </summary>
    Private Sub lange()
        If Val(Language) = 0 Then
            Label5.Text = "Reinforcement Bars"
            Label4.Text = "Main Bars"
            Label6.Text = "Note:These bars just will be used in ""column Design mode"". "
            Label7.Text = ""
        ElseIf Val(Language) = 1 Then
        End If
    End Sub
End Class
