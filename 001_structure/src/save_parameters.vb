Imports System.IO
Imports System.IO.File
Imports System.IO.Directory
''' <summary>
''' Fills the beam, column, wall, stair and section-check forms, either with fixed defaults or from
''' one settings file per form in the program folder. Each default routine sets its controls in the
''' same order as the lines of that form's file, so it can be read as a map of the file.
''' </summary>
Module save_parameters

    ''' <summary>
    ''' Folder of the running program. All the settings files are looked up here, so they travel
    ''' with the install rather than with the user profile.
    ''' </summary>
    Dim Path As String = My.Application.Info.DirectoryPath


    ''' <summary>
    ''' Resets every beam option to its factory value. In each radio group below exactly one button
    ''' is set True, so that no group is left with nothing selected.
    ''' </summary>
    Public Sub beam_default_values()
        With Beamstory

            .Rb_tirrizi.Checked = True
            .Rb_long_beam.Checked = False
            .Rb_plan_beam.Checked = False
            .chk_list_bars.Checked = False
            .txtsc.Text = 100
            .txthf.Text = 1
            .txtvf.Text = 2
            .txtsf.Text = 4


            .comcolc8.Text = 84
            .combarlc8.Text = 31
            .combardc8.Text = 21
            .comdimc8.Text = 3
            .Comlisto8.Text = 40
            .comfc8.Text = 7
            .Comarfon8.Text = 150

            .comcolt88.Text = 10
            .combarlt88.Text = 30
            .combardt88.Text = 20
            .comffont.Text = "simplex.vcf"
            .txt_fontsize.Text = 1

            'taghviat
            .txt_db90_m.Text = 16
            .txt_1_db90.Text = 9
            .txt_2_db90.Text = 75
            .txt_3_db90.Text = 16
            .txt_4_db90.Text = 75
            .txt_1_db135.Text = 9
            .txt_2_db135.Text = 75
            .RB_motevaset.Checked = False
            .RB_zyad.Checked = True
            .RB_karbar.Checked = False
            .txtphikh.Text = 10
            .Cfk_nkh.Checked = False
            ' Numbers assigned to Text are turned into text using the current culture. 0.5 shows
            ' as "0,5" where the decimal separator is a comma.
            .txt_c_round.Text = 0.5
            .txt_T_round.Text = 5
            .txt_kh_round.Text = 2.5
            .txt_khl_round.Text = 2.5

            .CHK_kh_pa1.Checked = False
            .txtkh3.Text = 2
            .RB_mo.Checked = False
            .RB_L.Checked = False
            .RB_h.Checked = True
            .txtlh3.Text = 10

            .Rb_kh_m1.Checked = True
            .Rb_kh_d1.Checked = False
            .txtlh2.Text = 20

            .Rb_kh_mv.Checked = True
            .Rb_kh_dv.Checked = False
            .txtkh1.Text = 2

            .RB_mo2.Checked = False
            .RB_L2.Checked = False
            .RB_h2.Checked = True
            .txtlh1.Text = 10

            .Rb_kh_m2.Checked = True
            .Rb_kh_d2.Checked = False

            'kadr
            .TextBox2.Text = 2
            .TextBox4.Text = 18
            .TextBox1.Text = 2
            .TextBox3.Text = 18

            .rb_taghviat_n.Checked = True
            .rb_taghviat_area.Checked = False
            .rb_taghviat_user.Checked = False


            ' Only RB3 starts selected, so the form opens with a single choice active in this
            ' group.
            .RB1.Checked = False
            .RB2.Checked = False
            .RB3.Checked = True
            .RB4.Checked = False

            .Txtfy.Text = 4000
            .Txtdarsad.Text = 60

            .chk_colname.Checked = False
            .chk_beamsec.Checked = True
            .chk_beamname.Checked = False
            .chk_beambody.Checked = True
            .co_mainbar_sign.Text = "%%C"
            .co_shearbar_sign.Text = "%%C"
            .chk_taghviati_both.Checked = True
            .txt_side_depth.Text = "55"
            .txt_side_dia.Text = "16"

            .chkuserkadr.Checked = True
            .txtkadrh.Text = "29.5"
            .txtkadrw.Text = "21"
            .txtkadrn.Text = "4"

            .txtkadrdist.Text = "5"
            .chk_torsion.Checked = False
            .chk_ebarat_tiebeam.Checked = False
            .chk_draw_overlap_dim.Checked = False


        End With
    End Sub
    ''' <summary>
    ''' Reads the beam settings file one line at a time and gives line N to the Nth control in the
    ''' order of beam_default_values. Each string is converted to the type of the property it is
    ''' assigned to. The results exist only in the form's controls; nothing is returned.
    ''' </summary>
    Public Sub beam_load_values()
        Dim b As String
        Try
            ' DirectoryPath has no trailing separator, so a backslash is put before the file name.
            Dim beamBot As String = Path & "\beam.bravovia.ir"
            Dim count As Integer = 0
            ' A missing or locked file throws here. The catch then reports it, and the form keeps
            ' whatever values it already had.
            Using fBot As New System.IO.StreamReader(beamBot)
            ' One read before the loop and another at the end of its body mean the body only sees
            ' real lines. An empty file skips the loop and leaves every control as it was.
            b = fBot.ReadLine()
            ' ReadLine returns Nothing only at the end of the file. An empty line comes back as ""
            ' and is still counted.
            Do While Not b Is Nothing
                ' count goes up before the Select, so the first line is case 1, and after an
                ' 80-line file count is 80.
                count = count + 1
                With Beamstory
                    ' Lines past 80 match no case and are ignored. A shorter file leaves the
                    ' controls after its last line untouched.
                    Select Case count

                        Case 1
                            ' The text is converted to Boolean, so it must read like True or
                            ' False. A bad or empty line throws, and the catch stops the load at
                            ' that line. Controls set from earlier lines keep the file's values.
                            .Rb_tirrizi.Checked = b
                        Case 2
                            ' VB's string-to-Boolean conversion also takes numeric text, so "0"
                            ' gives False and "1" or any other number gives True.
                            .Rb_long_beam.Checked = b
                        Case 3
                            .Rb_plan_beam.Checked = b
                        Case 4
                            .chk_list_bars.Checked = b
                        Case 5
                            ' Text fields take the line as it is, with no conversion and no check.
                            ' A blank line empties the box, and text that is not a number is
                            ' accepted.
                            .txtsc.Text = b
                        Case 6
                            .txthf.Text = b
                        Case 7
                            .txtvf.Text = b
                        Case 8
                            .txtsf.Text = b
                        Case 9
                            .comcolc8.Text = b
                        Case 10
                            .combarlc8.Text = b
                        Case 11
                            .combardc8.Text = b
                        Case 12
                            .comdimc8.Text = b
                        Case 13
                            .Comlisto8.Text = b
                        Case 14
                            .comfc8.Text = b
                        Case 15
                            .Comarfon8.Text = b
                        Case 16
                            .comcolt88.Text = b
                        Case 17
                            .combarlt88.Text = b
                        Case 18
                            .combardt88.Text = b
                        Case 19
                            .comffont.Text = b
                        Case 20
                            .txt_fontsize.Text = b

                            'taghviat
                        Case 21
                            .txt_db90_m.Text = b
                        Case 22
                            .txt_1_db90.Text = b
                        Case 23
                            .txt_2_db90.Text = b
                        Case 24
                            .txt_3_db90.Text = b
                        Case 25
                            .txt_4_db90.Text = b
                        Case 26
                            .txt_1_db135.Text = b
                        Case 27
                            .txt_2_db135.Text = b
                        Case 28
                            .RB_motevaset.Checked = b

                        Case 29
                            .RB_zyad.Checked = b
                        Case 30
                            .RB_karbar.Checked = b
                        Case 31
                            .txtphikh.Text = b
                        Case 32
                            .Cfk_nkh.Checked = b
                        Case 33
                            ' Text read from the file keeps the decimal separator it was saved
                            ' with. A file written under one culture therefore shows the same
                            ' characters under another.
                            .txt_c_round.Text = b
                        Case 34
                            .txt_T_round.Text = b
                        Case 35
                            .txt_kh_round.Text = b
                        Case 36
                            .txt_khl_round.Text = b
                        Case 37
                            .CHK_kh_pa1.Checked = b
                        Case 38
                            .txtkh3.Text = b
                        Case 39
                            .RB_mo.Checked = b
                        Case 40
                            .RB_L.Checked = b
                        Case 41
                            .RB_h.Checked = b
                        Case 42
                            .txtlh3.Text = b
                        Case 43
                            .Rb_kh_m1.Checked = b
                        Case 44
                            .Rb_kh_d1.Checked = b
                        Case 45
                            .txtlh2.Text = b
                        Case 46
                            .Rb_kh_mv.Checked = b
                        Case 47
                            .Rb_kh_dv.Checked = b
                        Case 48
                            .txtkh1.Text = b
                        Case 49
                            .RB_mo2.Checked = b
                        Case 50
                            .RB_L2.Checked = b
                        Case 51
                            .RB_h2.Checked = b
                        Case 52
                            .txtlh1.Text = b
                        Case 53
                            .Rb_kh_m2.Checked = b
                        Case 54
                            .Rb_kh_d2.Checked = b
                        Case 55
                            ' The order is again TextBox2, TextBox4, TextBox1, TextBox3, matching
                            ' the default routine, so saved files stay aligned.
                            .TextBox2.Text = b
                        Case 56
                            .TextBox4.Text = b
                        Case 57
                            .TextBox1.Text = b
                        Case 58
                            .TextBox3.Text = b
                        Case 59
                            .rb_taghviat_n.Checked = b
                        Case 60
                            .rb_taghviat_area.Checked = b
                        Case 61
                            .rb_taghviat_user.Checked = b
                        Case 62
                            .Txtfy.Text = b
                        Case 63
                            .Txtdarsad.Text = b
                        Case 64
                            ' CheckState expects the number of an enum value: 0 unchecked, 1
                            ' checked, 2 indeterminate. The default routine sets Checked instead,
                            ' but these lines still have to hold numbers.
                            .chk_colname.CheckState = b
                        Case 65
                            ' A number outside 0 to 2, such as 3, still converts to the enum type,
                            ' but the check box rejects it. The load then stops at that line.
                            .chk_beamsec.CheckState = b
                        Case 66
                            .chk_beamname.CheckState = b
                        Case 67
                            .chk_beambody.CheckState = b
                        Case 68
                            ' The sign strings come back verbatim, with no conversion.
                            .co_mainbar_sign.Text = b
                        Case 69
                            .co_shearbar_sign.Text = b
                        Case 70
                            .chk_taghviati_both.CheckState = b
                        Case 71
                            .txt_side_depth.Text = b
                        Case 72
                            .txt_side_dia.Text = b
                        Case 73
                            .chkuserkadr.Checked = b
                        Case 74
                            .txtkadrh.Text = b
                        Case 75
                            .txtkadrw.Text = b
                        Case 76
                            .txtkadrn.Text = b
                        Case 77
                            .txtkadrdist.Text = b
                        Case 78
                            .chk_torsion.Checked = b
                        Case 79
                            .chk_ebarat_tiebeam.Checked = b
                        Case 80
                            ' Last mapped line (80). A new beam setting has to be added after it
                            ' to keep older files readable.
                            .chk_draw_overlap_dim.Checked = b

                    End Select
                End With
                ' The next line is read at the end of the body. When it is Nothing the loop ends
                ' and the Using block closes the reader.
                b = fBot.ReadLine()
            Loop
            End Using
        Catch ex As Exception
            ' Any failure ends up here: a missing file, a bad conversion, or a rejected value.
            ' Err.Description shows the exception's message.
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Resets every column option to its factory value, in the same order as the lines of
    ''' column.bravovia.ir.
    ''' </summary>
    Public Sub column_default_values()
        With ColOption
            .txtsc.Text = 100
            .txthf.Text = 2
            .txtvf.Text = 1
            ' 2.5 and 1.1 below are converted with the current culture, like every numeric literal
            ' put into Text.
            .txtsf.Text = 2.5
            .Chk_type_col.Checked = True
            .chk_list_bars.Checked = False

            .comcolc8.Text = 8
            .combarlc8.Text = 31
            .combardc8.Text = 21
            .comdimc8.Text = 3
            .Comlisto8.Text = 40
            .comfc8.Text = 7

            .comcolt88.Text = 10
            .combarlt88.Text = 30
            .combardt88.Text = 20
            .comffont.Text = "simplex.vcf"
            .txt_fontsize.Text = 1.1
            .txttp.Text = 60


            .txt_overlap1.Text = 0

            ' Only R_lap3 starts selected among the three overlap choices.
            .R_lap1.Checked = False
            .R_lap2.Checked = False
            .R_lap3.Checked = True

            .txt_overlap2.Text = 52

            .txt_overlap3.Text = 65
            'taghviat
            .txt_db90_m.Text = 16
            .txt_1_db90.Text = 9
            .txt_2_db90.Text = 75
            .txt_3_db90.Text = 16
            .txt_4_db90.Text = 75
            .txt_1_db135.Text = 9
            .txt_2_db135.Text = 75

            .Rb_cover1.Checked = True
            .Rb_cover2.Checked = False
            .txt_c_round.Text = 0.5
            .txt_o_round.Text = 5
            .txt_kh_round.Text = 2.5
            .txt_khl_round.Text = 2.5
            .RB_motevaset.Checked = False
            .RB_zyad.Checked = True
            .RB_karbar.Checked = False
            .txtphikh.Text = 10

            .Cfk_nkh.Checked = False

            .Radio_hor.Checked = False
            .Radio_ver.Checked = True

            .CHK_kh_pa1.Checked = False
            .txtkh3.Text = 2
            .RB_mostaghim.Checked = False
            .RB_ertefa.Checked = False
            .Rb_d1.Checked = True
            .txtlh3.Text = 10

            .Rb_dkh_m_1.Checked = True
            .Rb_dkh_d_1.Checked = False
            .txtlh2.Text = 20

            .Rb_dkh_m_v.Checked = True
            .Rb_dkh_d_v.Checked = False
            .txtkh1.Text = 2

            .RB_mostaghim2.Checked = False
            .RB_ertefa2.Checked = False
            .Rb_d2.Checked = True
            .txtlh1.Text = 10

            .Rb_dkh_m_2.Checked = True
            .Rb_dkh_d_2.Checked = False

            .co_mainbar_sign.Text = "%%C"
            .co_shearbar_sign.Text = "%%C"

            'kadr
            .chkuserkadr.Checked = True
            .txtkadrh.Text = "29.5"
            .txtkadrw.Text = "21"
            .txtkadrn.Text = "2"
            .txtcoldist.Text = "8"
            .txtkadrdist.Text = "5"
            .chk_kh_lozi.Checked = False

        End With
    End Sub
    ''' <summary>
    ''' Reads the column settings file the same way beam_load_values does. Line N goes to the Nth
    ''' control of column_default_values, and lines after 71 are ignored.
    ''' </summary>
    Public Sub column_load_values()
        Dim b As String
        Try
            Dim colBot As String = Path & "\column.bravovia.ir"
            Dim count As Integer = 0
            ' Using disposes the reader even when an assignment throws, so the file is already
            ' closed when the catch shows its message.
            Using fBot As New System.IO.StreamReader(colBot)
            b = fBot.ReadLine()
            Do While Not b Is Nothing
                count = count + 1
                With ColOption
                    Select Case count
                        Case 1
                            .txtsc.Text = b
                        Case 2
                            .txthf.Text = b
                        Case 3
                            .txtvf.Text = b
                        Case 4
                            .txtsf.Text = b
                        Case 5
                            ' Must convert to Boolean. An invalid line throws and ends the load
                            ' here.
                            .Chk_type_col.Checked = b
                        Case 6
                            .chk_list_bars.Checked = b
                        Case 7
                            .comcolc8.Text = b
                        Case 8
                            .combarlc8.Text = b
                        Case 9
                            .combardc8.Text = b
                        Case 10
                            .comdimc8.Text = b
                        Case 11
                            .Comlisto8.Text = b
                        Case 12
                            .comfc8.Text = b
                        Case 13
                            .comcolt88.Text = b
                        Case 14
                            .combarlt88.Text = b
                        Case 15
                            .combardt88.Text = b
                        Case 16
                            .comffont.Text = b
                        Case 17
                            .txt_fontsize.Text = b
                        Case 18
                            .txttp.Text = b
                        Case 19
                            .txt_overlap1.Text = b
                        Case 20
                            .R_lap1.Checked = b
                        Case 21
                            .R_lap2.Checked = b
                        Case 22
                            .R_lap3.Checked = b
                        Case 23
                            .txt_overlap2.Text = b
                        Case 24
                            .txt_overlap3.Text = b
                            'taghviat
                        Case 25
                            .txt_db90_m.Text = b
                        Case 26
                            .txt_1_db90.Text = b
                        Case 27
                            .txt_2_db90.Text = b
                        Case 28
                            .txt_3_db90.Text = b
                        Case 29
                            .txt_4_db90.Text = b
                        Case 30
                            .txt_1_db135.Text = b
                        Case 31
                            .txt_2_db135.Text = b
                        Case 32
                            .Rb_cover1.Checked = b
                        Case 33
                            .Rb_cover2.Checked = b
                        Case 34
                            .txt_c_round.Text = b
                        Case 35
                            .txt_o_round.Text = b
                        Case 36
                            .txt_kh_round.Text = b
                        Case 37
                            .txt_khl_round.Text = b
                        Case 38
                            .RB_motevaset.Checked = b
                        Case 39
                            .RB_zyad.Checked = b
                        Case 40
                            .RB_karbar.Checked = b
                        Case 41
                            .txtphikh.Text = b
                        Case 42
                            .Cfk_nkh.Checked = b
                        Case 43
                            .Radio_hor.Checked = b
                        Case 44
                            .Radio_ver.Checked = b
                        Case 45
                            .CHK_kh_pa1.Checked = b
                        Case 46
                            .txtkh3.Text = b
                        Case 47
                            .RB_mostaghim.Checked = b
                        Case 48
                            .RB_ertefa.Checked = b
                        Case 49
                            .Rb_d1.Checked = b
                        Case 50
                            .txtlh3.Text = b
                        Case 51
                            .Rb_dkh_m_1.Checked = b
                        Case 52
                            .Rb_dkh_d_1.Checked = b
                        Case 53
                            .txtlh2.Text = b
                        Case 54
                            .Rb_dkh_m_v.Checked = b
                        Case 55
                            .Rb_dkh_d_v.Checked = b
                        Case 56
                            .txtkh1.Text = b
                        Case 57
                            .RB_mostaghim2.Checked = b
                        Case 58
                            .RB_ertefa2.Checked = b
                        Case 59
                            .Rb_d2.Checked = b
                        Case 60
                            .txtlh1.Text = b
                        Case 61
                            .Rb_dkh_m_2.Checked = b
                        Case 62
                            .Rb_dkh_d_2.Checked = b
                        Case 63
                            .co_mainbar_sign.Text = b
                        Case 64
                            .co_shearbar_sign.Text = b
                        Case 65
                            .chkuserkadr.Checked = b
                        Case 66
                            .txtkadrh.Text = b
                        Case 67
                            .txtkadrw.Text = b
                        Case 68
                            .txtkadrn.Text = b
                        Case 69
                            .txtcoldist.Text = b
                        Case 70
                            .txtkadrdist.Text = b
                        Case 71
                            .chk_kh_lozi.Checked = b
                    End Select
                End With
                b = fBot.ReadLine()
            Loop
            End Using
        Catch ex As Exception
            ' Same handling as the beam load. Controls after the failing line keep their earlier
            ' values.
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the wall form, in the same order as the lines of wall.bravovia.ir. Note that comdimc8
    ''' defaults to 62 here, while the beam and column forms use 3.
    ''' </summary>
    Public Sub wall_default_values()

        With wall1
            .txtsc.Text = 100
            .txthf.Text = 1
            .txtvf.Text = 1
            .txtsf.Text = 1
            .comcolc8.Text = 8
            .combarlc8.Text = 31
            .combardc8.Text = 21
            .comdimc8.Text = 62
            .comfc8.Text = 7

            .comcolt88.Text = 10
            .combarlt88.Text = 30
            .combardt88.Text = 20
            .comffont.Text = "italic.vcf"
            .txt_fontsize.Text = 1
            .txtlrishe.Text = 90
            .txttp.Text = 60

            .CheckBox1.Checked = False

        End With

    End Sub
    ''' <summary>
    ''' Reads the wall settings file, with 17 mapped lines, in the same line-by-line way as the beam
    ''' loader.
    ''' </summary>
    Public Sub wall_load_values()
        Dim b As String

        Try
            Dim wallBot As String = Path & "\wall.bravovia.ir"
            Dim count As Integer = 0
            Using fBot As New System.IO.StreamReader(wallBot)
            b = fBot.ReadLine()
            Do While Not b Is Nothing
                count = count + 1
                With wall1
                    Select Case count

                        Case 1
                            .txtsc.Text = b
                        Case 2
                            .txthf.Text = b
                        Case 3
                            .txtvf.Text = b
                        Case 4
                            .txtsf.Text = b
                        Case 5
                            .comcolc8.Text = b
                        Case 6
                            .combarlc8.Text = b
                        Case 7
                            .combardc8.Text = b
                        Case 8
                            .comdimc8.Text = b
                        Case 9
                            .comfc8.Text = b

                        Case 10
                            .comcolt88.Text = b
                        Case 11
                            .combarlt88.Text = b
                        Case 12
                            .combardt88.Text = b
                        Case 13
                            .comffont.Text = b
                        Case 14
                            .txt_fontsize.Text = b
                        Case 15
                            .txtlrishe.Text = b
                        Case 16
                            .txttp.Text = b
                        Case 17
                            ' Must convert to Boolean. If it doesn't, the error is reported and
                            ' the loop ends. Checking the box resets txtlrishe, so the length
                            ' read from line 15 is put back afterwards.
                            Dim lrishe As String = .txtlrishe.Text
                            .CheckBox1.Checked = b
                            .txtlrishe.Text = lrishe

                    End Select

                End With
                b = fBot.ReadLine()
            Loop
            End Using
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the stair form, in the same order as the lines of stair.bravovia.ir.
    ''' </summary>
    Public Sub stair_default_values()

        With stair_form
            .ts_width.Text = 150
            ' The elevation is stored as text with its unit, not as a bare number.
            .ts_elev.Text = "0 m"
            .ts_pishani.Text = 18
            .ts_hslab.Text = 15
            .ts_wslab1.Text = 100
            .ts_n.Text = 5
            .ts_skaf.Text = 30
            .ts_wslab2.Text = 100
            .combo_st_type.Text = "Type 1"
            .CheckBox1.Checked = False
            .st_ltop.Text = 100
            .t_phi1.Text = 10
            .t_s1.Text = 15
            .t_phi3.Text = 10
            .t_s3.Text = 15

            .t_phi2.Text = 10
            .t_s2.Text = 15

            .st_lbot.Text = 40
            .t_phi_kh.Text = 8
            .t_s_kh.Text = 15
            .ts_cover.Text = 3

        End With

    End Sub


    ''' <summary>
    ''' Reads the stair settings file into stair_form, line by line like the beam loader. Lines
    ''' after 21 are ignored.
    ''' </summary>
    Public Sub stair_load_values()
        Dim bb As String
        Try

            Dim stairBot As String = Path & "\stair.bravovia.ir"
            Dim count As Integer = 0
            Using fBot As New System.IO.StreamReader(stairBot)
            bb = fBot.ReadLine()
            Do While Not bb Is Nothing
                count = count + 1

                With stair_form
                    Select Case count
                        Case 1
                            .ts_width.Text = bb
                        Case 2
                            ' The elevation comes back with whatever unit text was saved, such as
                            ' "0 m".
                            .ts_elev.Text = bb
                        Case 3
                            .ts_pishani.Text = bb
                        Case 4
                            .ts_hslab.Text = bb
                        Case 5
                            .ts_wslab1.Text = bb
                        Case 6
                            .ts_n.Text = bb
                        Case 7
                            .ts_skaf.Text = bb
                        Case 8
                            .ts_wslab2.Text = bb
                        Case 9
                            .combo_st_type.Text = bb
                        Case 10
                            ' A saved 1 checks the box and 0 clears it. A value outside 0 to 2 is
                            ' rejected by the check box and ends the load.
                            .CheckBox1.CheckState = bb
                        Case 11
                            .st_ltop.Text = bb
                        Case 12
                            .t_phi1.Text = bb
                        Case 13
                            .t_s1.Text = bb
                        Case 14
                            .t_phi3.Text = bb
                        Case 15
                            .t_s3.Text = bb
                        Case 16
                            .t_phi2.Text = bb
                        Case 17
                            .t_s2.Text = bb

                        Case 18
                            .st_lbot.Text = bb
                        Case 19
                            .t_phi_kh.Text = bb
                        Case 20
                            .t_s_kh.Text = bb
                        Case 21
                            .ts_cover.Text = bb

                    End Select
                End With
                bb = fBot.ReadLine()
            Loop
            End Using
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''''saefe motab tavazohi
    Public Sub load_save_value()
        ' Reads the section-check settings into safe_frmsafe, with 21 mapped lines, in the same
        ' line-by-line way as the other loaders.
        Dim b As String
        Try
            ' This local Path hides the module-level one. Both hold the same folder.
            Dim Path As String = My.Application.Info.DirectoryPath

            ' Only the file name differs from the other loaders; the folder is the same.
            Dim safeBot As String = Path & "\safe.bravovia.ir"
            Dim count As Integer = 0
            Using fBot As New System.IO.StreamReader(safeBot)
            b = fBot.ReadLine()
            Do While Not b Is Nothing
                count = count + 1
                With safe_frmsafe
                    Select Case count
                        Case 1
                            .combokind.SelectedIndex = b
                        Case 2
                            .txtw.Text = b
                        Case 3
                            .txth.Text = b
                        Case 4
                            .txthmegr.Text = b
                        Case 5
                            .txtcover.Text = b
                        Case 6
                            .txtnbartop.Text = b
                        Case 7
                            .txtnbarbot.Text = b
                        Case 8
                            .txtdiskh.Text = b
                        Case 9
                            .txtdbartop.Text = b
                        Case 10
                            .txtdbarbot.Text = b
                        Case 11
                            .txtdkh.Text = b
                        Case 12
                            .txtkadrh.Text = b
                        Case 13
                            .txtkadrw.Text = b

                        Case 14
                            .rb_taghviat_n.Checked = b
                        Case 15
                            .rb_taghviat_area.Checked = b
                        Case 16
                            .rb_taghviat_user.Checked = b
                        Case 17
                            .txt_taghviat_top.Text = b
                        Case 18
                            .txt_taghviat_Bot.Text = b

                        Case 19
                            .radio_safe14.Checked = b
                        Case 20
                            .radio_safe8.Checked = b
                        Case 21
                            .txt_faselekadr.Text = b
                    End Select
                End With
                b = fBot.ReadLine()
            Loop
            End Using
        Catch ex As Exception
            ' Reports the first failure. Later lines are not applied.
            MsgBox(Err.Description)
        End Try


    End Sub

End Module
