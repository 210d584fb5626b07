' Main launcher window. It reads the saved interface language, starts a helper program and checks
' the checksum of a program file. It then sends the user to the data-entry, shear wall, stair,
' column and beam dialogs through its buttons and two context menus. Each button switches its
' background between two images and shows help text in Lblhelp on focus or hover: English when
' Val(_Data.Language) is 0 and Persian when it is 1. The language choice is kept in the shared
' _Data.Language string and in a one-line file that the language menu items rewrite. Several
' surfaces can drag the window, and they share one pair of offset fields.
Imports Etabs2017ksoft
Imports System.IO
Imports System.Runtime.InteropServices
Public Class mainform

    ''' <summary>
    ''' When no beam data is loaded (BeamLine(1, 1) is empty), the input dialog opens modally, and
    ''' the button is relabelled once the table has been filled. When data already exists, a click
    ''' restarts the application instead. Application.Restart launches a new instance and exits this
    ''' one, so the caption reset just before it is only visible for a moment.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If _Data.BeamLine(1, 1) = "" Then
            filepath1.ShowDialog()
            ' This is checked again after ShowDialog returns because the dialog may close with the
            ' table still empty, and then the caption stays as it was.
            If _Data.BeamLine(1, 1) <> "" Then
                ' Val turns the stored string into a number, so "0" selects English and "1"
                ' Persian. An empty or non-numeric value also gives 0. Any other number matches
                ' neither branch and leaves the caption unchanged.
                If Val(_Data.Language) = 0 Then
                    Me.Button1.Text = "New Project"
                ElseIf Val(_Data.Language) = 1 Then
                    Me.Button1.Text = "پروژه جدید"
                End If
            End If
        Else
            If Val(_Data.Language) = 0 Then
                Me.Button1.Text = "Enter Data"
            ElseIf Val(_Data.Language) = 1 Then
                Me.Button1.Text = "ورود داده ها"
            End If
            Application.Restart()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Enter fires when the button gains keyboard focus. Together with MouseMove, it sets the
    ''' highlight image b2 and the help text, while Leave and MouseLeave restore b1 and clear the
    ''' label. The same four-handler pattern repeats for each button below.
    ''' </summary>
    Private Sub Button1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Enter
        Me.Button1.BackgroundImage = My.Resources.b2

        If Val(_Data.Language) = 0 Then
            Lblhelp.Text = "Create a new project and enter data and import Etabs outputs."
        ElseIf Val(_Data.Language) = 1 Then
            Lblhelp.Text = " ایجاد یک پروژه جدید و ورود داده ها و معرفی فایلهای خروجی Etabs"
        End If
    End Sub

    Private Sub Button1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Leave
        Me.Button1.BackgroundImage = My.Resources.b1
        Lblhelp.Text = ""
    End Sub

    Private Sub Button1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.MouseLeave
        Me.Button1.BackgroundImage = My.Resources.b1
        Lblhelp.Text = ""
    End Sub

    ''' <summary>
    ''' MouseMove runs on every pointer movement over the button, so the image and text are set
    ''' again and again while hovering. The English text matches the Enter handler except for a
    ''' trailing space.
    ''' </summary>
    Private Sub Button1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseMove
        Me.Button1.BackgroundImage = My.Resources.b2
        If Val(_Data.Language) = 0 Then
            Lblhelp.Text = "Create a new project and enter data and import Etabs outputs "
        ElseIf Val(_Data.Language) = 1 Then
            Lblhelp.Text = " ایجاد یک پروژه جدید و ورود داده ها و معرفی فایلهای خروجی Etabs"
        End If
    End Sub

    Private Sub Button2_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Button2.BackgroundImage = My.Resources.b2

        If Val(_Data.Language) = 0 Then
            Lblhelp.Text = "Select rebars for using in columns and beams drawing"
        ElseIf Val(_Data.Language) = 1 Then
            Lblhelp.Text = "انتخاب آرماتورهایی که قصد استفاده از آنها را در مقاطع تیر ها یا ستون ها داریم"
        End If

    End Sub

    Private Sub Button2_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Button2.BackgroundImage = My.Resources.b1
        Lblhelp.Text = ""
    End Sub

    Private Sub Button2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Button2.BackgroundImage = My.Resources.b1
        Lblhelp.Text = ""
    End Sub

    Private Sub Button2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.Button2.BackgroundImage = My.Resources.b2

        If Val(_Data.Language) = 0 Then
            Lblhelp.Text = "Select rebars for using in columns and beams drawing"
        ElseIf Val(_Data.Language) = 1 Then
            Lblhelp.Text = "انتخاب آرماتورهایی که قصد استفاده از آنها را در مقاطع تیر ها یا ستون ها داریم"
        End If

    End Sub

    Private Sub Button3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Enter
        Me.Button3.BackgroundImage = My.Resources.b2

        If Val(_Data.Language) = 0 Then
            Lblhelp.Text = "Draw axes plan for all stories "
        ElseIf Val(_Data.Language) = 1 Then
            Lblhelp.Text = "ترسیم پلان تیر ریزی و آکس بندی برای تمامی طبقات موجود"
        End If
    End Sub

    Private Sub Button3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Leave
        Me.Button3.BackgroundImage = My.Resources.b1
        Lblhelp.Text = ""
    End Sub

    Private Sub Button3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.MouseLeave
        Me.Button3.BackgroundImage = My.Resources.b1
        Lblhelp.Text = ""
    End Sub

    Private Sub Button3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button3.MouseMove
        Me.Button3.BackgroundImage = My.Resources.b2
        If Val(_Data.Language) = 0 Then
            Lblhelp.Text = "Draw axes plan for all stories "
        ElseIf Val(_Data.Language) = 1 Then
            Lblhelp.Text = "ترسیم پلان تیر ریزی و آکس بندی برای تمامی طبقات موجود"
        End If
    End Sub

    Private Sub Button4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Enter
        Me.Button4.BackgroundImage = My.Resources.b2

        If Val(_Data.Language) = 0 Then
            Lblhelp.Text = "Draw longitudinal and cross sections of Columns"
        ElseIf Val(_Data.Language) = 1 Then
            Lblhelp.Text = "ترسیم مقاطع طولی و مقاطع عرضی ستون ها"
        End If

    End Sub

    Private Sub Button4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Leave
        Me.Button4.BackgroundImage = My.Resources.b1
        Lblhelp.Text = ""
    End Sub

    Private Sub Button4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.MouseLeave
        Me.Button4.BackgroundImage = My.Resources.b1
        Lblhelp.Text = ""
    End Sub

    Private Sub Button4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseMove
        Me.Button4.BackgroundImage = My.Resources.b2
        If Val(_Data.Language) = 0 Then
            Lblhelp.Text = "Draw longitudinal and cross sections of Columns"
        ElseIf Val(_Data.Language) = 1 Then
            Lblhelp.Text = "ترسیم مقاطع طولی و مقاطع عرضی ستون ها"
        End If
    End Sub

    Private Sub Button5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Enter
        Me.Button5.BackgroundImage = My.Resources.b2

        If Val(_Data.Language) = 0 Then
            Lblhelp.Text = "Draw longitudinal and cross sections of beams"
        ElseIf Val(_Data.Language) = 1 Then
            Lblhelp.Text = "ترسیم مقاطع طولی و مقاطع عرضی تیر های سرتاسری "
        End If
    End Sub

    Private Sub Button5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Leave
        Me.Button5.BackgroundImage = My.Resources.b1
        Lblhelp.Text = ""
    End Sub

    Private Sub Button5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.MouseLeave
        Me.Button5.BackgroundImage = My.Resources.b1
        Lblhelp.Text = ""
    End Sub

    Private Sub Button5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button5.MouseMove
        Me.Button5.BackgroundImage = My.Resources.b2
        If Val(_Data.Language) = 0 Then
            Lblhelp.Text = "Draw longitudinal and cross sections of beams"
        ElseIf Val(_Data.Language) = 1 Then
            Lblhelp.Text = "ترسیم مقاطع طولی و مقاطع عرضی تیر های سرتاسری "
        End If
    End Sub

    ''' <summary>
    ''' The exit button shows the same help text whatever the language value is.
    ''' </summary>
    Private Sub Button6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Enter
        Me.Button6.BackgroundImage = My.Resources.b2
        Lblhelp.Text = "Easy Concrete Detaling - ECD [http://www.vendor.example]"
    End Sub

    Private Sub Button6_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Leave
        Me.Button6.BackgroundImage = My.Resources.b1
        Lblhelp.Text = ""
    End Sub

    Private Sub Button6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.MouseLeave
        Me.Button6.BackgroundImage = My.Resources.b1
        Lblhelp.Text = ""
    End Sub

    Private Sub Button6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button6.MouseMove
        Me.Button6.BackgroundImage = My.Resources.b2
        Lblhelp.Text = "Easy Concrete Detaling - ECD [http://www.vendor.example]"
    End Sub


    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    ''' <summary>
    ''' Win32 GetDriveType through its ANSI entry point: it takes a root path such as "C:\" and
    ''' returns an integer drive-type code.
    ''' </summary>
    Private Declare Function GetDriveType Lib "kernel32" _
        Alias "GetDriveTypeA" _
        (ByVal nDrive As String) As Integer

    ''' <summary>
    ''' The language file is read and the menu items are labelled first, so every later caption
    ''' choice in this method sees the final _Data.Language.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Easy Concrete Detaling (ECD v " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & ")"
        la_read()
        langu()

        ' Shell starts the helper executable from the program folder minimized and returns without
        ' waiting for it.
        Shell(My.Application.Info.DirectoryPath & "\component.exe", AppWinStyle.MinimizedFocus)

        ' Persian captions are set first as the default. Only a language value of 0 replaces them
        ' with English below, so any other value keeps Persian.
        Button1.Text = "ورود داده ها"
        Button2.Text = "دیوار برشی"
        Button3.Text = "ترسیم پله"
        Button4.Text = "ترسیم ستون ها"
        Button5.Text = "ترسیم تیر ها"
        Button7.Text = "ابزار"
        Button6.Text = "خروج"
        Lblhelp.Text = "نرم افزار ترسیم خودکار جزئیات سازه های بتنی با استفاده از خروجی های  Etabs"

        If Val(_Data.Language) = 0 Then
            ECSToolStripMenuItem.Text = "About ECD"
            ToolStripMenuItem2.Text = "Exit"
            Button1.Text = "Enter Data"
            Button2.Text = "Shear Wall"
            Button3.Text = "Draw Stair"
            Button4.Text = "Draw Columns"
            Button5.Text = "Draw Beams"
            Button7.Text = "Tools"
            Button6.Text = "Exit"
            Lblhelp.Text = "Draw concrete buildings Details using Etabs analyze and Design Outputs "
        End If
        ' Cad1 is shown, which creates and loads that form, and is then minimized at once.
        Cad1.Show()

        Cad1.WindowState = FormWindowState.Minimized
        ' From here any runtime error jumps to L1, which shows the error description and ends Load
        ' without setting the language check marks.
        On Error GoTo L1
        Dim WhatDrive As String
        ' Keeps the first three characters of the startup path, so "D:\Apps\Tool" becomes "D:\",
        ' the root form that GetDriveType takes.
        WhatDrive = Application.StartupPath.Remove(3, Application.StartupPath.Length - 3)

        Select Case GetDriveType(WhatDrive)
            Case 2

            Case 3

            Case 4

            Case 5

            Case 6

        End Select

        ' If the language value is neither 0 nor 1, the message stays an empty string.
        Dim massage As String = ""
        If Val(_Data.Language) = 0 Then
            massage = "The ECD files are corrupted, Please install the Setup again."
        ElseIf Val(_Data.Language) = 1 Then
            massage = "فایل های برنامه آسیب دیده اند , لطفا برنامه را دوباره نصب کنید"
        End If

        ' Compares the CRC-32 that GetCRC32 returns as a hex string for the component file with a
        ' fixed expected value. On a mismatch the box offers only OK, because vbCritical adds no
        ' other buttons, and End then stops the whole process.
        If GetCRC32(My.Application.Info.DirectoryPath & "\Tiny.ocx") <> "CEFB8CBE" Then
            If MsgBox(massage, vbCritical, "Error") = vbOK Then
                End
            End If
        End If
        ' Moves the error target to L0, so any later error leaves Load quietly without a message.
        On Error GoTo L0

        ' The check marks show the active language. For any other value both keep their designer
        ' state.
        If Val(_Data.Language) = 0 Then
            ToolStripMenuItem7.Checked = True
            ToolStripMenuItem8.Checked = False
        ElseIf Val(_Data.Language) = 1 Then
            ToolStripMenuItem7.Checked = False
            ToolStripMenuItem8.Checked = True
        End If

' This is the normal way out. Without Exit Sub, execution would fall through into the error
' message block.
L0:
        Exit Sub
L1:
        MsgBox(Err.Description)


    End Sub


    ''' <summary>
    ''' Opens ContextMenuStrip1 from a left click. The strip is attached, and then the two helper
    ''' calls send a right press and release to the button's window at client point 0,0, so the menu
    ''' appears as if the button had been right-clicked.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Button6.ContextMenuStrip = Me.ContextMenuStrip1
        SendRightButtonDown(Me.Button6.Handle, 0, 0)
        SendRightButtonUp(Me.Button6.Handle, 0, 0)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If kamya = False Then
            End
        End If

    End Sub

    ''' <summary>
    ''' Opens the stair dialog modally, and this handler waits until it closes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        stair_form.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ColOption.ShowDialog()
    End Sub

    ''' <summary>
    ''' The beam dialog runs modally, and afterwards the public flag kamya decides whether the
    ''' program goes on. kamya starts False, so unless something sets it True while the dialog is
    ''' open, End terminates the application when the dialog closes.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Beamstory.ShowDialog()
        If kamya = False Then
            End
        End If
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub
    ''' <summary>
    ''' Shared drag state for all draggable surfaces: the cursor's offset from the form's top-left
    ''' corner, taken on mouse down, and a working point for the new location.
    ''' </summary>
    Dim newPoint As New Point
    Dim dragOffsetX As Integer
    Dim dragOffsetY As Integer
    ''' <summary>
    ''' Public flag that is False until set. It is read after the wall and beam dialogs close to
    ''' decide whether to end the program.
    ''' </summary>
    Public kamya As Boolean
    ''' <summary>
    ''' Both positions are screen coordinates. For example, a form at (100, 50) pressed at (130, 70)
    ''' gives an offset of (30, 20).
    ''' </summary>
    Private Sub TableLayoutPanel4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TableLayoutPanel4.MouseDown
        dragOffsetX = MousePosition.X - Me.Location.X
        dragOffsetY = MousePosition.Y - Me.Location.Y
    End Sub

    ''' <summary>
    ''' While the left button is held, the form follows the cursor minus the saved offset: a cursor
    ''' at (200, 90) with offset (30, 20) puts the form at (170, 70). If no MouseDown happened on
    ''' this surface first, the offset from an earlier drag is reused.
    ''' </summary>
    Private Sub TableLayoutPanel4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TableLayoutPanel4.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newPoint = MousePosition
            newPoint.X = newPoint.X - dragOffsetX
            newPoint.Y = newPoint.Y - dragOffsetY
            Me.Location = newPoint
        End If
    End Sub

    ''' <summary>
    ''' End stops the process at once from the Exit menu item.
    ''' </summary>
    Private Sub ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click

        End

    End Sub

    ''' <summary>
    ''' Shows frmA modally over the main window.
    ''' </summary>
    Private Sub ECSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ECSToolStripMenuItem.Click
        frmA.ShowDialog()
    End Sub


    ''' <summary>
    ''' Same drag pattern as TableLayoutPanel4, sharing the same offset fields and working point.
    ''' </summary>
    Private Sub TableLayoutPanel2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TableLayoutPanel2.MouseDown
        dragOffsetX = MousePosition.X - Me.Location.X
        dragOffsetY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub TableLayoutPanel2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TableLayoutPanel2.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newPoint = MousePosition
            newPoint.X = newPoint.X - dragOffsetX
            newPoint.Y = newPoint.Y - dragOffsetY
            Me.Location = newPoint
        End If
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        dragOffsetX = MousePosition.X - Me.Location.X
        dragOffsetY = MousePosition.Y - Me.Location.Y
    End Sub

    ''' <summary>
    ''' Every movement over the picture also brings back the general help text, which other buttons'
    ''' Leave handlers clear. The form is then dragged like the other surfaces.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If Val(_Data.Language) = 0 Then
            Lblhelp.Text = "Draw concrete buildings Details using Etabs analyze and Design Outputs "
        ElseIf Val(_Data.Language) = 1 Then
            Lblhelp.Text = "نرم افزار ترسیم خودکار جزئیات سازه های بتنی با استفاده از خروجی های  Etabs"
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newPoint = MousePosition
            newPoint.X = newPoint.X - dragOffsetX
            newPoint.Y = newPoint.Y - dragOffsetY
            Me.Location = newPoint

        End If

    End Sub

    ''' <summary>
    ''' After a right-button release the menu strip is detached, so it does not stay attached to the
    ''' button after the simulated click from Button6_Click.
    ''' </summary>
    Private Sub Button6_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button6.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Button6.ContextMenuStrip = Nothing
        End If
    End Sub

    Private Sub Button7_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        wall1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shear wall dialog, modal. As with the beam button, kamya still False afterwards ends the
    ''' application.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        wall1.ShowDialog()
        If kamya = False Then
            End
        End If
    End Sub

    ''' <summary>
    ''' Help text for the shear wall button, matching its MouseMove handler below.
    ''' </summary>
    Private Sub Button2_Enter1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Enter
        Me.Button2.BackgroundImage = My.Resources.b2
        If Val(_Data.Language) = 0 Then
            Lblhelp.Text = "Draw longitudinal and cross sections of shear walls"
        ElseIf Val(_Data.Language) = 1 Then
            Lblhelp.Text = "ترسیم مقاطع طولی و مقاطع عرضی دیوار های برشی"
        End If

    End Sub

    Private Sub Button2_Leave1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Leave
        Me.Button2.BackgroundImage = My.Resources.b1
        Lblhelp.Text = ""
    End Sub

    Private Sub Button2_MouseLeave1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.MouseLeave
        Me.Button2.BackgroundImage = My.Resources.b1
        Lblhelp.Text = ""
    End Sub

    Private Sub Button2_MouseMove1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button2.MouseMove
        Me.Button2.BackgroundImage = My.Resources.b2
        If Val(_Data.Language) = 0 Then
            Lblhelp.Text = "Draw longitudinal and cross sections of shear walls"
        ElseIf Val(_Data.Language) = 1 Then
            Lblhelp.Text = "ترسیم مقاطع طولی و مقاطع عرضی دیوار های برشی"
        End If
    End Sub

    Private Sub TableLayoutPanel4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TableLayoutPanel4.Paint

    End Sub

    Private Sub mini1_TinyDisconnect(ByVal sender As Object, ByVal e As System.EventArgs)
        If Val(_Data.Language) = 0 Then
            MsgBox("The connection with Lock is lost!")
        ElseIf Val(_Data.Language) = 1 Then
            MsgBox("ارتباط با قفل قطع شد")
        End If
        End
    End Sub


    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Same menu trick as the exit button, opening ContextMenuStrip2 from a left click.
    ''' Button7_MouseUp detaches it again after the right-button release.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Button7.ContextMenuStrip = Me.ContextMenuStrip2
        SendRightButtonDown(Me.Button7.Handle, 0, 0)
        SendRightButtonUp(Me.Button7.Handle, 0, 0)

    End Sub

    Private Sub Button7_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Enter
        Me.Button7.BackgroundImage = My.Resources.b2

        If Val(_Data.Language) = 0 Then
            Lblhelp.Text = "Error check"
        ElseIf Val(_Data.Language) = 1 Then
            Lblhelp.Text = "کنترل خطا"
        End If
    End Sub

    Private Sub Button7_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Leave
        Me.Button7.BackgroundImage = My.Resources.b1
        Lblhelp.Text = ""
    End Sub

    Private Sub Button7_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.MouseLeave
        Me.Button7.BackgroundImage = My.Resources.b1
        Lblhelp.Text = ""
    End Sub

    Private Sub Button7_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button7.MouseMove
        Me.Button7.BackgroundImage = My.Resources.b2
        If Val(_Data.Language) = 0 Then
            Lblhelp.Text = "Error check"
        ElseIf Val(_Data.Language) = 1 Then
            Lblhelp.Text = "کنترل خطا"
        End If
    End Sub

    Private Sub Button7_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button7.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Button7.ContextMenuStrip = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Sets the shared _Data.error_bottom_clicked flag before error1 opens modally, so the flag is
    ''' already set when that form loads.
    ''' </summary>
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        _Data.error_bottom_clicked = True
        error1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Shell starts the system calculator and returns at once.
    ''' </summary>
    Private Sub CalculatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculatorToolStripMenuItem.Click
        Shell("calc.exe")
    End Sub

    ''' <summary>
    ''' Switches to English in this order: check marks, the language file, the shared _Data.Language
    ''' value, then every caption. Help text chosen later by the hover handlers follows the new
    ''' language at once.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click

        ToolStripMenuItem7.Checked = True
        ToolStripMenuItem8.Checked = False
        ' The file lies in the program folder, where la_read looks. StreamWriter replaces the
        ' file with "0" and a line break. If the write fails, the check marks have already changed.
        Dim lines = My.Application.Info.DirectoryPath & "\Language.la"
        Dim oWrite As IO.StreamWriter = New IO.StreamWriter(lines)
        oWrite.Write("0")
        oWrite.WriteLine()
        oWrite.Close()
        _Data.Language = "0"

        ECSToolStripMenuItem.Text = "About ECD"
        ToolStripMenuItem2.Text = "Exit"
        Button1.Text = "Enter Data"
        Button2.Text = "Shear Wall"
        Button3.Text = "Draw Stair"
        Button4.Text = "Draw Columns"
        Button5.Text = "Draw Beams"
        Button7.Text = "Tools"
        Button6.Text = "Exit"
        Lblhelp.Text = "Draw concrete buildings Details using Etabs analyze and Design Outputs "
        ' langu relabels the menu items the lines above do not touch, such as the update,
        ' error-check and calculator entries.
        langu()
    End Sub

    ''' <summary>
    ''' Same as the English handler but writes "1". langu does nothing for language 1, so the menu
    ''' items keep the captions they already have.
    ''' </summary>
    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        ToolStripMenuItem7.Checked = False
        ToolStripMenuItem8.Checked = True
        Dim lines = My.Application.Info.DirectoryPath & "\Language.la"
        Dim oWrite As IO.StreamWriter = New IO.StreamWriter(lines)
        oWrite.Write("1")
        oWrite.WriteLine()
        oWrite.Close()
        _Data.Language = "1"

        Button1.Text = "ورود داده ها"
        Button2.Text = "دیوار برشی"
        Button3.Text = "ترسیم پله"
        Button4.Text = "ترسیم ستون ها"
        Button5.Text = "ترسیم تیر ها"
        Button7.Text = "ابزار"
        Button6.Text = "خروج"
        langu()
    End Sub

    ''' <summary>
    ''' Opens the update page with the default handler for web addresses.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        System.Diagnostics.Process.Start("http://www.vendor.example/ecd-update")
    End Sub
    ''' <summary>
    ''' Only the English branch assigns captions. For language 1 the menu items keep their current
    ''' text, which may be English if English was chosen earlier in the session.
    ''' </summary>
    Private Sub langu()
        If Val(_Data.Language) = 0 Then
            ToolStripMenuItem3.Text = "ECD update"
            ECSToolStripMenuItem.Text = "About ECD"
            ToolStripMenuItem2.Text = "Exit"
            ToolStripMenuItem9.Text = "Check errors"
            CalculatorToolStripMenuItem.Text = "Calculator"
        ElseIf Val(_Data.Language) = 1 Then

        End If
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub Lblhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblhelp.Click

    End Sub

    ''' <summary>
    ''' The help label is also a drag surface, using the same shared offset fields.
    ''' </summary>
    Private Sub Lblhelp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Lblhelp.MouseDown
        dragOffsetX = MousePosition.X - Me.Location.X
        dragOffsetY = MousePosition.Y - Me.Location.Y
    End Sub

    ''' <summary>
    ''' Same left-button drag as the other surfaces. The label's own text is left as it is.
    ''' </summary>
    Private Sub Lblhelp_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Lblhelp.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newPoint = MousePosition
            newPoint.X = newPoint.X - dragOffsetX
            newPoint.Y = newPoint.Y - dragOffsetY
            Me.Location = newPoint

        End If
    End Sub
End Class
