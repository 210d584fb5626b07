''' <summary>
''' Settings form for the stair inputs. On load it sets the captions when Language reads as 0, then
''' fills the fields from the saved stair.bravovia.ir file, or from the defaults when that file is
''' absent. Its buttons can close the form, close it and run stair.stair1, reload the defaults after
''' a yes/no prompt, or save the fields back to the file. The file order is set by save_values and
''' must match save_parameters.stair_load_values.
''' </summary>
Public Class stair_form

    Private Sub stair_form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call lange()
        ' stair_load_values shows a message when the file is missing, so the defaults are used
        ' until the settings have been saved once.
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\stair.bravovia.ir") Then
            Call save_parameters.stair_load_values()
        Else
            Call save_parameters.stair_default_values()
        End If
    End Sub

    Private Sub lange()
        ' Val reads only the leading number of Language, so a value that does not start with a
        ' digit gives 0 and the English captions.
        If Val(Language) = 0 Then
            Me.Text = "Stair"
            GroupBox1.Text = "Dimensions"
            Label1.Text = "Stair width (cm)"
            Label2.Text = "Elevation"
            Label3.Text = "Riser height (cm)"
            Label4.Text = "Slab thickness (cm)"
            Label5.Text = "Lower landing length (cm)"
            Label6.Text = "Number of steps"
            Label7.Text = "Tread (cm)"
            Label8.Text = "Upper landing length (cm)"
            Label9.Text = "Concrete cover (cm)"

            GroupBox2.Text = "Rebars"
            Label10.Text = "Rebar type"
            CheckBox1.Text = "Top bar down to the floor"
            Label11.Text = "Top bar length (cm)"
            Label12.Text = "Lower landing bar length (cm)"
            Label15.Text = "Bar 1 - lower landing"
            Label16.Text = "Bar 2 - bottom"
            Label17.Text = "Bar 3 - top"
            Label18.Text = "Distribution bars"

        ElseIf Val(Language) = 1 Then


        End If
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        ' stair1 reads the fields of this form after it is closed.
        Me.Close()
        Call stair.stair1()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        ' Only a Yes answer reloads the defaults into the fields; No leaves the form unchanged.
        If MsgBox("آیا میخواهید داده های پیش فرض را فراخوانی کنید؟", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Call save_parameters.stair_default_values()
        End If
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Try
            ' Errors from save_values, such as the file not being writable, are caught here, and
            ' Err.Description holds the caught exception's message.
            Call save_values()
            MsgBox("داده ها با موفقیت ذخیره شدند", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Writes stair.bravovia.ir, one value per line, in the order save_parameters.stair_load_values
    ''' reads it back. This is not the screen order: lines 14/15 are bar 3, 16/17 bar 2.
    ''' </summary>
    Friend Sub save_values()
        ' With only a path, StreamWriter creates the file or overwrites it from the start, so each
        ' save replaces the whole file.
        Dim objFileWriteSteam As New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\stair.bravovia.ir")
        For Each v As String In {ts_width.Text, ts_elev.Text, ts_pishani.Text, ts_hslab.Text, ts_wslab1.Text, ts_n.Text, ts_skaf.Text, ts_wslab2.Text,
                                 combo_st_type.Text, CStr(CInt(CheckBox1.CheckState)), st_ltop.Text, t_phi1.Text, t_s1.Text, t_phi3.Text, t_s3.Text,
                                 t_phi2.Text, t_s2.Text, st_lbot.Text, t_phi_kh.Text, t_s_kh.Text, ts_cover.Text}
            objFileWriteSteam.WriteLine(v)
        Next
        ' Close flushes the buffered lines to disk. Without it, the file can be left short.
        objFileWriteSteam.Close()
    End Sub
End Class
