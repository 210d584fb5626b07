' Fills the option controls of the Beamstory form and keeps dependent inputs in step: a rebar
' table read line by line from a comma-separated file, scale labels, bar-area fields, mirrored
' combo boxes and stirrup rules that depend on ductility. Tir_E_sarasari walks the shared _Data
' beam list story by story. It links beam segments whose end and start points coincide into
' continuous multi-span beams and lists each chain as a numbered row of DG1. It then prepares the
' per-story bar diameter grid DG_story and the story selector. Most other members are event
' handlers that recompute or copy a value whenever the control they watch changes, so their
' results depend only on the current text of the controls they read. Language-dependent texts
' follow Val(_Data.Language): 0 gives English, 1 gives Persian, and any other value leaves the
' existing text.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Windows.Forms
Imports System.Math

Partial Public Class Beamstory
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the custom reinforcement table with one grid row per line of a comma-separated file in
    ''' the application directory. The first field of each line becomes the row header and the rest
    ''' fill cells from column 0, so the line "16,2.5,3" gives header "16" and cells "2.5" and "3".
    ''' </summary>
    Private Sub DG_overlap_beam_loaddata()
        Dim r As Integer
        DG_overlap_beam.ColumnCount = 3


        If Val(_Data.Language) = 0 Then
            DG_overlap_beam.Columns.Item(0).HeaderText = "db(mm)"
            DG_overlap_beam.Columns.Item(1).HeaderText = "Bottom (cm)"
            DG_overlap_beam.Columns.Item(2).HeaderText = "Top (cm)"
            DG_overlap_beam.Text = "Define custom reinforcement rebars"

            GroupBox1.Text = "Reinforcement for different areas"
        ElseIf Val(_Data.Language) = 1 Then
            DG_overlap_beam.Columns.Item(0).HeaderText = "قطر میلگرد (mm)"
            DG_overlap_beam.Columns.Item(1).HeaderText = "آرماتور پایین (cm)"
            DG_overlap_beam.Columns.Item(2).HeaderText = "آرماتور بالا (cm)"

        End If

        DG_overlap_beam.Columns.Item(0).Width = 100
        DG_overlap_beam.Columns.Item(1).Width = 100
        DG_overlap_beam.Columns.Item(2).Width = 100
        DG_overlap_beam.RowHeadersWidth = 40
        DG_overlap_beam.Columns.Item(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DG_overlap_beam.Columns.Item(1).SortMode = DataGridViewColumnSortMode.NotSortable
        DG_overlap_beam.Columns.Item(2).SortMode = DataGridViewColumnSortMode.NotSortable

        ' Any failure from here on, including a missing or unreadable file, jumps to label 100 and
        ' shows the message asking the user to complete the overlap-length table; the header setup
        ' above is kept.
        On Error GoTo 100
        Dim ybalayi, td As Integer
        Dim a, strread As String
        Dim accp() As String

        Dim PostFile As String = My.Application.Info.DirectoryPath & "\overlapbeam.bravovia.ir" ' آدرس فایل مورد نظر
        Dim objReader2 As New System.IO.StreamReader(PostFile) ' خواندن فایل به صورت خط به خط
        strread = objReader2.ReadLine()
        While strread IsNot Nothing

            r = r + 1
            ' RowCount stays one ahead of the rows read, so the row being filled (index r - 1)
            ' always exists; the spare row is removed after the loop.
            DG_overlap_beam.RowCount = r + 1

            accp = Split(strread, ",")
            ' td trails ybalayi by one: for field k (counting from 0), ybalayi is k and td is k -
            ' 1, so field 0 goes to the header and field k to cell k - 1.
            td = -1
            ybalayi = -1


            For Each a In accp
                ybalayi = ybalayi + 1
                ' Widens the grid just enough for cell ybalayi - 1 to exist, so a long line does
                ' not fail; for example, six fields need five columns.
                If DG_overlap_beam.ColumnCount < ybalayi Then DG_overlap_beam.ColumnCount = ybalayi
                If td = -1 Then
                    DG_overlap_beam.Rows(r - 1).HeaderCell.Value = a

                Else
                    DG_overlap_beam.Rows(r - 1).Cells(td).Value = a

                End If

                td = td + 1

            Next

            strread = objReader2.ReadLine()
        End While
        objReader2.Close()


        ' Drops the spare row and cuts the grid back to three columns, so extra fields read from
        ' long lines are no longer shown.
        DG_overlap_beam.RowCount = DG_overlap_beam.RowCount - 1
        DG_overlap_beam.ColumnCount = 3


        Exit Sub
100:
        MsgBox("جدول طول همپوشانی را تکمیل نمایید")

    End Sub


    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()

    End Sub


    Private Sub RB2_CheckedChanged(sender As Object, e As EventArgs)
        Txtfy.Enabled = True
        Label2.Enabled = True
    End Sub

    Private Sub RB1_CheckedChanged(sender As Object, e As EventArgs)
        Txtfy.Enabled = False
        Label2.Enabled = False
    End Sub

    Private Sub txtsc_TextChanged(sender As Object, e As EventArgs) Handles txtsc.TextChanged


        ' Each label shows the drawing scale divided by a factor, rounded to three decimals; for
        ' example, scale 100 with factor 3 gives "1:33.333". Val returns Double, so an empty or
        ' zero factor gives an infinite or undefined quotient rather than an exception.
        lblsp.Text = "1:" & Val(txtsc.Text)
        lblhf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txthf.Text), 3)
        lblvf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtvf.Text), 3)
        lblsf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtsf.Text), 3)


    End Sub

    ''' <summary>
    ''' Recomputes all three ratios, so changing any one factor keeps every label current.
    ''' </summary>
    Private Sub txthf_TextChanged(sender As Object, e As EventArgs) Handles txthf.TextChanged
        lblhf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txthf.Text), 3)
        lblvf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtvf.Text), 3)
        lblsf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtsf.Text), 3)

    End Sub

    Private Sub txtvf_TextChanged(sender As Object, e As EventArgs) Handles txtvf.TextChanged
        lblhf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txthf.Text), 3)
        lblvf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtvf.Text), 3)
        lblsf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtsf.Text), 3)
    End Sub

    Private Sub txtsf_TextChanged(sender As Object, e As EventArgs) Handles txtsf.TextChanged
        lblhf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txthf.Text), 3)
        lblvf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtvf.Text), 3)
        lblsf.Text = "1:" & Math.Round(Val(txtsc.Text) / Val(txtsf.Text), 3)
    End Sub

    Private Sub combardc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combardc8.SelectedIndexChanged

    End Sub

    Private Sub combarlc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combarlc8.SelectedIndexChanged


    End Sub

    Private Sub comcolc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comcolc.SelectedIndexChanged

        ' The copy only follows the source; nothing in these handlers writes a value back from the
        ' mirrored control.
        comcolc8.Text = comcolc.Text
    End Sub

    Private Sub combarlc_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles combarlc.SelectedIndexChanged
        combarlc8.Text = combarlc.Text
    End Sub

    Private Sub combardc_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles combardc.SelectedIndexChanged

        combardc8.Text = combardc.Text
    End Sub


    Private Sub comdimc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comdimc.SelectedIndexChanged
        comdimc8.Text = comdimc.Text

    End Sub

    Private Sub comfc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comfc.SelectedIndexChanged
        comfc8.Text = comfc.Text
    End Sub

    Private Sub Comarfon_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Comarfon.SelectedIndexChanged
        Comarfon8.Text = Comarfon.Text


    End Sub

    Private Sub combarlt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combarlt88.SelectedIndexChanged


    End Sub

    Private Sub comcolt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comcolt.SelectedIndexChanged
        ' Same one-way mirroring as above, into the controls with suffix 88.
        comcolt88.Text = comcolt.Text
    End Sub

    Private Sub combarlt_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles combarlt.SelectedIndexChanged
        combarlt88.Text = combarlt.Text
    End Sub

    Private Sub combardt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combardt.SelectedIndexChanged

        combardt88.Text = combardt.Text
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs)


    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs)
    End Sub
    Private Sub CheckBox1_Click(sender As Object, e As EventArgs)
    End Sub
    Private Sub CheckBox2_Click(sender As Object, e As EventArgs)
    End Sub


    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        ' Computes the area of n bars from a diameter in mm; dividing by 10 gives cm, so the
        ' result is in cm². For example, 4 bars of 20 mm give π × 2² / 4 × 4 = 12.566. A zero
        ' result, including one from empty inputs, blanks the area box.
        Dim d, n As Single
        d = Val(TextBox4.Text) / 10
        n = Val(TextBox2.Text)
        asm_top.Text = Math.Round(PI * d ^ 2 / 4 * n, 3)
        If Val(asm_top.Text) = 0 Then asm_top.Text = ""
    End Sub

    ''' <summary>
    ''' Uses the same formula as TextBox2_TextChanged, so editing either the count or the diameter
    ''' refreshes asm_top.
    ''' </summary>
    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        Dim d, n As Single
        d = Val(TextBox4.Text) / 10
        n = Val(TextBox2.Text)
        asm_top.Text = Math.Round(PI * d ^ 2 / 4 * n, 3)
        If Val(asm_top.Text) = 0 Then asm_top.Text = ""
    End Sub

    ''' <summary>
    ''' When the bar inputs held text, clearing them fires their TextChanged handlers, which blank
    ''' asm_top before the pressed key is applied. Typing into the area therefore replaces a
    ''' computed value with one entered directly.
    ''' </summary>
    Private Sub asm_top_KeyDown(sender As Object, e As KeyEventArgs) Handles asm_top.KeyDown
        TextBox4.Text = ""
        TextBox2.Text = ""
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Dim d, n As Single
        d = Val(TextBox3.Text) / 10
        n = Val(TextBox1.Text)
        ' Bottom-bar counterpart of the top-bar formula: TextBox3 holds the diameter in mm and
        ' TextBox1 the count.
        asm_bot.Text = Math.Round(PI * d ^ 2 / 4 * n, 3)
        If Val(asm_bot.Text) = 0 Then asm_bot.Text = ""
    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged
        Dim d, n As Single
        d = Val(TextBox3.Text) / 10
        n = Val(TextBox1.Text)
        asm_bot.Text = Math.Round(PI * d ^ 2 / 4 * n, 3)
        If Val(asm_bot.Text) = 0 Then asm_bot.Text = ""
    End Sub

    Private Sub asm_bot_KeyDown(sender As Object, e As KeyEventArgs) Handles asm_bot.KeyDown
        TextBox3.Text = ""
        TextBox1.Text = ""
    End Sub

    Private Sub RB2_CheckedChanged_1(sender As Object, e As EventArgs) Handles RB2.CheckedChanged
        ' Txtfy is editable only while RB2 is checked.
        If RB2.Checked = False Then Txtfy.Enabled = False Else Txtfy.Enabled = True
    End Sub

    Private Sub RB1_CheckedChanged_1(sender As Object, e As EventArgs) Handles RB1.CheckedChanged

    End Sub

    Private Sub RB3_CheckedChanged(sender As Object, e As EventArgs) Handles RB3.CheckedChanged
        ' Txtdarsad is editable only while RB3 is checked.
        If RB3.Checked = False Then Txtdarsad.Enabled = False Else Txtdarsad.Enabled = True
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RB_karbar.CheckedChanged
        ' Choosing user-defined rules enables GroupBox4 and ticks CHK_kh_pa1; leaving that option
        ' disables the group and unticks the box.
        If RB_karbar.Checked = True Then
            GroupBox4.Enabled = True
            CHK_kh_pa1.Checked = True
            If Val(_Data.Language) = 0 Then
                txt_zavabet.Text = "According to user inputs"
            ElseIf Val(_Data.Language) = 1 Then
                txt_zavabet.Text = "ضوابط توسط کاربر تعریف میگردند"

            End If
        Else
            GroupBox4.Enabled = False
            CHK_kh_pa1.Checked = False
        End If
    End Sub

    Private Sub txtphikh_TextChanged(sender As Object, e As EventArgs) Handles txtphikh.TextChanged
        ' Warns on every text change, so typing a value digit by digit can warn on an intermediate
        ' value. Entering "10" under medium ductility first checks "1" and shows the 6 mm message.
        ' The value itself is not changed here.
        If RB_motevaset.Checked = True Then
            If Val(txtphikh.Text) < 6 Then
                If Val(_Data.Language) = 0 Then
                    MsgBox("The minimum size of stirrups diameter in Medium Plasticity is 6 mm ")
                ElseIf Val(_Data.Language) = 1 Then
                    MsgBox("حداقل قطر مورد نیاز برای خاموت ها در سازه های با شکل پذیری متوسط 6 میلیمتر میباشد")

                End If


            End If
        End If


        ' Checked independently of the block above: high ductility requires at least 8 mm.
        If RB_zyad.Checked = True Then
            If Val(txtphikh.Text) < 8 Then
                If Val(_Data.Language) = 0 Then
                    MsgBox("The minimum size of stirrups diameter in Hight Plasticity is 8 mm ")
                ElseIf Val(_Data.Language) = 1 Then
                    MsgBox("حداقل قطر مورد نیاز برای خاموت ها در سازه های با شکل پذیری زیاد 8 میلیمتر میباشد")

                End If
            End If
        End If

    End Sub

    Private Sub RB_motevaset_CheckedChanged(sender As Object, e As EventArgs) Handles RB_motevaset.CheckedChanged
        If RB_motevaset.Checked = True Then
            ' Raising the diameter to 6 fires txtphikh_TextChanged, which stays silent because 6
            ' meets the medium minimum.
            If Val(txtphikh.Text) < 6 Then
                txtphikh.Text = 6
            End If
            If Val(_Data.Language) = 0 Then
                txt_zavabet.Text = "According to ACI code"
            ElseIf Val(_Data.Language) = 1 Then
                ' The Persian text sets out the rules. The critical zone is twice the section
                ' depth. Stirrup spacing there is the least of d/4, 8 longitudinal bar diameters,
                ' 24 stirrup diameters and 300 mm, and it is d/2 elsewhere.
                txt_zavabet.Text = "ضوابط مورد استفاده در شکل پذیری متوسط و زیاد :" & vbCrLf &
                    "طول قسمت های بحرانی در تیرها :دو برابر ارتفاع مقطع" & vbCrLf &
                    "فاصله خاموت ها در ناحیه ویژه :کمترین مقادیر زیر : " & vbCrLf &
                    "1. d/4" & vbCrLf &
                    "2. 8 برابر قطر آرماتور طولی" & vbCrLf &
                    "3. 24 برابر قطر خاموت " & vbCrLf &
                    "4. 300 میلیمتر" & vbCrLf &
                    "فاصله خاموت ها در سایر قسمت های تیر : d/2"

            End If
        Else
            Lblcom.Text = ""
        End If
    End Sub

    Private Sub RB_zyad_CheckedChanged(sender As Object, e As EventArgs) Handles RB_zyad.CheckedChanged
    End Sub

    Private Sub RB_L_CheckedChanged(sender As Object, e As EventArgs) Handles RB_L.CheckedChanged
        ' Each of these options writes a default into txtkh3 and its unit label: 0.2 × L, 80 cm or
        ' 2 × D. RB_L2, RB_mo2 and RB_h2 apply the same scheme to txtkh1 and Label35.
        If RB_L.Checked = True Then
            txtkh3.Text = 0.2
            Label30.Text = " * L"
        End If

    End Sub

    Private Sub RB_mo_CheckedChanged(sender As Object, e As EventArgs) Handles RB_mo.CheckedChanged
        If RB_mo.Checked = True Then
            txtkh3.Text = 80
            Label30.Text = " cm"
        End If
    End Sub

    Private Sub RB_h_CheckedChanged(sender As Object, e As EventArgs) Handles RB_h.CheckedChanged
        If RB_h.Checked = True Then
            txtkh3.Text = 2
            Label30.Text = " * D"
        End If
    End Sub

    Private Sub RB_L2_CheckedChanged(sender As Object, e As EventArgs) Handles RB_L2.CheckedChanged
        If RB_L2.Checked = True Then
            txtkh1.Text = 0.2
            Label35.Text = " * L"
        End If
    End Sub

    Private Sub RB_mo2_CheckedChanged(sender As Object, e As EventArgs) Handles RB_mo2.CheckedChanged
        If RB_mo2.Checked = True Then
            txtkh1.Text = 80
            Label35.Text = " cm"
        End If
    End Sub

    Private Sub RB_h2_CheckedChanged(sender As Object, e As EventArgs) Handles RB_h2.CheckedChanged
        If RB_h2.Checked = True Then
            txtkh1.Text = 2
            Label35.Text = " * D"
        End If
    End Sub

    ''' <summary>
    ''' A beam starts a chain when no other beam of the same story and the same field 47 ends at its
    ''' start point with a direction within 40 degrees. From there the chain repeatedly appends the
    ''' first beam whose start equals the current end under the same conditions. Each chain becomes
    ''' one DG1 row, with the story as row header and the beam names in the cells.
    ''' </summary>
    Private Sub Tir_E_sarasari()
        ' Any error, including a chain longer than the 2000 rows of z, stops the whole build and
        ' shows the error text; grids filled so far remain.
        On Error GoTo 100

        'this sub is used to combine story beams in to one beam with several spans

        DG1.ColumnCount = 0
        Dim nameblock, st As String
        ' z holds the current chain, one row per span. Column 1 is the beam index, 2 its name, 3
        ' its story and 4 its role ("1" first, "2" inner, "3" last). Spans start at row 2.
        Dim z(2000, 10) As String
        Dim q, r, r1, z0, z1, y As Integer
        Dim x1, y1, x2, y2, x3, y3, x4, y4, b, b1, b2, b3, ratio1, ratio2, sumb, beamindex As Single
        Dim angle1, angle2, angle3, angle4 As Single
        For z0 = 1 To _Data.nStory_withref

            ' DoEvents keeps the form responsive during the nested scans, which cost at least
            ' nBeam² comparisons per story.
            Application.DoEvents()

            nameblock = _Data.Story_name_withref(z0, 1)
            st = ""

            For q = 1 To _Data.nBeam

                Application.DoEvents()

                If _Data.BeamLine(q, 2) = nameblock Then

                    x1 = Val(_Data.BeamLine(q, 7))
                    y1 = Val(_Data.BeamLine(q, 8))
                    x2 = Val(_Data.BeamLine(q, 9))
                    y2 = Val(_Data.BeamLine(q, 10))

                    b1 = x2 - x1
                    b2 = y2 - y1

                    ' A vertical segment has no finite slope, so the fixed slope 1443.1 is used;
                    ' its arctangent is about 89.96 degrees.
                    If x1 = x2 Then
                        ratio1 = 1443.1
                    Else
                        ratio1 = Math.Round(b2 / b1, 3)
                    End If

                    For r = 1 To _Data.nBeam
                        Application.DoEvents()

                        y = 1
                        ' Looks for a predecessor: a different beam of the same story and same
                        ' field 47 whose end point equals this beam's start point.
                        If _Data.BeamLine(r, 2) = nameblock And _Data.BeamLine(r, 1) <> _Data.BeamLine(q, 1) And _Data.BeamLine(r, 47) = _Data.BeamLine(q, 47) Then

                            x3 = Val(_Data.BeamLine(r, 7))
                            y3 = Val(_Data.BeamLine(r, 8))
                            x4 = Val(_Data.BeamLine(r, 9))
                            y4 = Val(_Data.BeamLine(r, 10))

                            b = x4 - x3
                            b3 = y4 - y3
                            If x3 = x4 Then
                                ratio2 = 1443.1
                            Else
                                ratio2 = Math.Round(b3 / b, 3)
                            End If

                            angle1 = Val(Math.Atan(ratio1) * (180 / Math.PI))
                            angle2 = Val(Math.Atan(ratio2) * (180 / Math.PI))

                            ' Arctangent gives -90 to 90 degrees. Folding angles below -45 to
                            ' positive lets steep downward slopes compare as steep upward ones, so
                            ' -80 becomes 80 and matches a vertical segment at about 90 within the
                            ' 40-degree tolerance.
                            If angle1 < -45 Then angle1 = Math.Abs(angle1)
                            If angle2 < -45 Then angle2 = Math.Abs(angle2)

                            ' Coordinates must match exactly as Single values, so a tiny gap
                            ' between an end point and a start point breaks the chain there.
                            If (angle1 <= angle2 + 40 And angle1 >= angle2 - 40) And x1 = x4 And y1 = y4 Then
                                Exit For
                            End If
                        End If

                    Next

                    ' The loop runs to completion only when no predecessor is found, leaving r at
                    ' nBeam + 1, so q is the first span of a new chain. A closed ring in which
                    ' every beam has such a predecessor produces no row.
                    If r = _Data.nBeam + 1 Then
                        z1 = z1 + 1
                        ' y is 1 here because each pass of the loop above resets it, so the first
                        ' span goes to row 2.
                        y = y + 1
                        z(y, 1) = q
                        z(y, 2) = _Data.BeamLine(q, 1)
                        z(y, 3) = _Data.BeamLine(q, 2)
                        z(y, 4) = "1"
                        x1 = Val(_Data.BeamLine(q, 7))
                        y1 = Val(_Data.BeamLine(q, 8))
                        x2 = Val(_Data.BeamLine(q, 9))
                        y2 = Val(_Data.BeamLine(q, 10))
1:
                        b1 = x2 - x1
                        b2 = y2 - y1

                        If x1 = x2 Then
                            ratio1 = 1443.1
                        Else
                            ratio1 = Math.Round(b2 / b1, 3)
                        End If

                        For r1 = 1 To _Data.nBeam
                            Application.DoEvents()
                            If _Data.BeamLine(r1, 2) = nameblock And _Data.BeamLine(r1, 47) = _Data.BeamLine(q, 47) Then

                                x3 = Val(_Data.BeamLine(r1, 7))
                                y3 = Val(_Data.BeamLine(r1, 8))
                                x4 = Val(_Data.BeamLine(r1, 9))
                                y4 = Val(_Data.BeamLine(r1, 10))

                                b = x4 - x3
                                b3 = y4 - y3
                                If x3 = x4 Then
                                    ratio2 = 1443.1
                                Else
                                    ratio2 = Math.Round(b3 / b, 3)
                                End If

                                angle3 = Val(Math.Atan(ratio1) * (180 / Math.PI))
                                angle4 = Val(Math.Atan(ratio2) * (180 / Math.PI))

                                If angle3 < -45 Then angle3 = Math.Abs(angle3)
                                If angle4 < -45 Then angle4 = Math.Abs(angle4)

                                ' SpanInChain keeps a beam already in the chain from being
                                ' appended again, which ends the walk on loops. Among several
                                ' matching successors, the lowest index wins.
                                If x2 = x3 And y2 = y3 And (angle3 <= angle4 + 40 And angle3 >= angle4 - 40) And Not SpanInChain(z, y, r1) Then
                                    y = y + 1
                                    st = _Data.BeamLine(r1, 1)

                                    z(y, 1) = r1
                                    z(y, 2) = _Data.BeamLine(r1, 1)
                                    z(y, 3) = _Data.BeamLine(r1, 2)
                                    z(y, 4) = "2"
                                    x1 = x3
                                    y1 = y3
                                    x2 = x4
                                    y2 = y4
                                    GoTo 1
                                End If
                            End If

                        Next

                        ' Marks the last span; for a one-span chain this overwrites the "1".
                        z(y, 4) = "3"
                        sumb = 0
                        ' DG1 widens to fit the longest chain so far; shorter rows leave trailing
                        ' cells empty.
                        If DG1.ColumnCount < y Then
                            DG1.ColumnCount = y
                        End If
                        DG1.Rows.Add(1)
                        DG1.Columns.Item(0).Width = 30
                        For r = 1 To y
                            Application.DoEvents()
                            ' Column r - 1 receives row r of z. Spans sit in rows 2 to y, so they
                            ' fill columns 1 onward, and column 0 is rewritten with the B- label
                            ' below.
                            beamindex = CSng(z(r, 1))
                            DG1.Columns.Item(r - 1).HeaderText = r - 1
                            DG1.Rows.Item(DG1.RowCount - 1).HeaderCell.Value = _Data.BeamLine(beamindex, 2)
                            DG1.Rows.Item(DG1.RowCount - 1).Cells(r - 1).Value = _Data.BeamLine(beamindex, 1)
                        Next

                    End If

                End If

            Next

        Next

        For r = 0 To DG1.ColumnCount - 1
            Application.DoEvents()
            DG1.Columns.Item(r).SortMode = DataGridViewColumnSortMode.NotSortable
            DG1.Columns.Item(r).Width = 40
        Next
        DG1.Columns.Item(0).HeaderText = "#"
        DG1.RowHeadersWidth = 100


        ' Rows were added story by story, so numbering restarts whenever the row header changes,
        ' giving B-1, B-2 and so on for each story.
        Dim story_beam_number As Integer = 0
        For r = 0 To DG1.RowCount - 1
            Application.DoEvents()
            If r > 0 Then
                If DG1.Rows.Item(r).HeaderCell.Value <> DG1.Rows.Item(r - 1).HeaderCell.Value Then
                    story_beam_number = 0
                End If

            End If
            story_beam_number = story_beam_number + 1
            DG1.Rows.Item(r).Cells(0).Value = "B-" & CStr(story_beam_number)
        Next

        ' In the per-story diameter grid, each story gets "18" for top, bottom and extra bars, and
        ' the last story (index nStory_withref) gets "-" in all three.
        DG_story.ColumnCount = 3

        If Val(_Data.Language) = 0 Then
            DG_story.Columns.Item(0).HeaderText = "Top bars diameter (mm)"
            DG_story.Columns.Item(1).HeaderText = "Bottom bars diameter (mm)"
            DG_story.Columns.Item(2).HeaderText = "Reinforcement bars diameter (mm)"


        ElseIf Val(_Data.Language) = 1 Then
            DG_story.Columns.Item(0).HeaderText = "(mm) قطر آرماتور سرتاسری بالا"
            DG_story.Columns.Item(1).HeaderText = "(mm) قطر آرماتور سرتاسری پایین"
            DG_story.Columns.Item(2).HeaderText = "(mm) قطر آرماتور تقویتی"

        End If


        DG_story.Columns.Item(0).Width = 100
        DG_story.Columns.Item(1).Width = 100
        DG_story.Columns.Item(2).Width = 100
        DG_story.RowHeadersWidth = 100

        DG_story.Columns.Item(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DG_story.Columns.Item(1).SortMode = DataGridViewColumnSortMode.NotSortable
        DG_story.Columns.Item(2).SortMode = DataGridViewColumnSortMode.NotSortable
        ' The selector starts with an all-stories entry and a separator, so story names begin at
        ' index 2 and "All stories" is selected.
        combo_target_story_beam.Items.Clear()
        combo_target_story_beam.Items.Add("All stories")
        combo_target_story_beam.Items.Add("-----------")
        combo_target_story_beam.SelectedIndex = 0


        For r = 1 To _Data.nStory_withref
            Application.DoEvents()

            combo_target_story_beam.Items.Add(_Data.Story_name_withref(r, 1))
            DG_story.RowCount = r
            DG_story.Rows(r - 1).Cells(0).Value = "18"
            DG_story.Rows(r - 1).Cells(1).Value = "18"
            DG_story.Rows(r - 1).Cells(2).Value = "18"

            DG_story.Rows(r - 1).HeaderCell.Value = _Data.Story_name_withref(r, 1)

            If r = _Data.nStory_withref Then
                DG_story.Rows(r - 1).Cells(0).Value = "-"
                DG_story.Rows(r - 1).Cells(1).Value = "-"
                DG_story.Rows(r - 1).Cells(2).Value = "-"
            End If

        Next

        Exit Sub


100:
        MsgBox(Err.Description)


    End Sub


    ''' <summary>
    ''' True when beam index idx is already stored in rows 2 to y of the chain.
    ''' </summary>
    Private Function SpanInChain(z(,) As String, y As Integer, idx As Integer) As Boolean
        Dim k As Integer
        For k = 2 To y
            ' Indices were stored through implicit string conversion, so comparing with CStr(idx)
            ' matches the same text.
            If z(k, 1) = CStr(idx) Then Return True
        Next
        Return False
    End Function

End Class
