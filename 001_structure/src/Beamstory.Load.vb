' Prepares the Beamstory form for use and handles moving list entries. The load handler runs
' langu, then cadcolor, sizes the window and lists border drawings on the first load only, and
' sets the scale labels from the scale text boxes. It also disables inputs that depend on radio
' buttons, and then calls DG_overlap_beam_loaddata. cadcolor rebuilds each picture combo from a
' shared image list and restores its selection from the text of a matching companion control.
' Button2 and Button1 add and remove entries between Li1 and Li4.
Imports System.Math
Imports System.IO
Imports ETABSv1
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors.DateTimeAdv
Imports System.Collections.Generic
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Globalization.CultureInfo
Imports DevComponents.AdvTree

Partial Public Class Beamstory
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Items declared WithEvents, so handler methods in the class can attach to them through
    ''' Handles clauses.
    ''' </summary>
    Private WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Private WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Private WithEvents ButtonItem3 As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ButtonItem4 As DevComponents.DotNetBar.ButtonItem
    Private WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Private WithEvents ButtonItem5 As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ButtonItem6 As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Private WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Private WithEvents ButtonX4 As DevComponents.DotNetBar.ButtonX
    Private WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Private WithEvents ButtonX5 As DevComponents.DotNetBar.ButtonX
    Private WithEvents ButtonX6 As DevComponents.DotNetBar.ButtonX
    Private WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    Private WithEvents Bar1 As DevComponents.DotNetBar.Bar


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Any exception is caught and its text shown in a message box, so the click never ends the
        ' program.
        On Error GoTo 1
        ' Nothing checks Li4 first, so the same Li1 entry can be added more than once; selecting
        ' index 0 afterwards gives Li4 a current item for Button1 to remove.
        Li4.Items.Add(Li1.SelectedItem)
        Li4.SelectedIndex = 0
        Return
1:
        MsgBox(Err.Description)
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo 1
        Li4.Items.Remove(Li4.SelectedItem)
        Return
1:
        MsgBox(Err.Description)
    End Sub
    ''' <summary>
    ''' Each color combo gets 254 entries where entry i uses image i and shows the number i+1. Its
    ''' selection comes from the stored number minus one, so a companion text of "7" selects index
    ''' 6. Val returns 0 for non-numeric text, which gives an index of -1.
    ''' </summary>
    Private Sub cadcolor()
        Comcolc.Items.Clear()
        Comcolc.DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
        Comcolc.ImageList = mainform.ImageList1
        Comcolc.Indent = 20
        Comcolc.ItemHeight = 15
        For Comcolcx = 0 To 253
            ' Yields to the message loop on each of the 254 additions so the form keeps
            ' repainting, which also lets other queued events run partway through the fill.
            Application.DoEvents()
            Dim myC As New ImageComboBox.ImageComboBoxItem
            myC.ImageIndex = Comcolcx
            myC.Text = " " & Comcolcx + 1
            Comcolc.Items.Add(myC)
        Next
        Comcolc.SelectedIndex = Val(comcolc8.Text) - 1
        Combarlc.Items.Clear()
        Combarlc.DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
        Combarlc.ImageList = mainform.ImageList1
        Combarlc.Indent = 20
        Combarlc.ItemHeight = 15
        For Combarlcx = 0 To 253
            Application.DoEvents()
            Dim myC As New ImageComboBox.ImageComboBoxItem
            myC.ImageIndex = Combarlcx
            myC.Text = " " & Combarlcx + 1
            Combarlc.Items.Add(myC)
        Next
        Combarlc.SelectedIndex = Val(combarlc8.Text) - 1
        combardc.Items.Clear()
        combardc.DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
        combardc.ImageList = mainform.ImageList1
        combardc.Indent = 20
        combardc.ItemHeight = 15
        For combardcx = 0 To 253
            Application.DoEvents()
            Dim myC As New ImageComboBox.ImageComboBoxItem
            myC.ImageIndex = combardcx
            myC.Text = " " & combardcx + 1
            combardc.Items.Add(myC)
        Next
        combardc.SelectedIndex = Val(combardc8.Text) - 1

        Comdimc.Items.Clear()
        Comdimc.DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
        Comdimc.ImageList = mainform.ImageList1
        Comdimc.Indent = 20
        Comdimc.ItemHeight = 15
        For comdimcx = 0 To 253
            Application.DoEvents()
            Dim myC As New ImageComboBox.ImageComboBoxItem
            myC.ImageIndex = comdimcx
            myC.Text = " " & comdimcx + 1
            comdimc.Items.Add(myC)
        Next
        comdimc.SelectedIndex = Val(comdimc8.Text) - 1
        comdimc.Items.Clear()
        comdimc.DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
        comdimc.ImageList = mainform.ImageList1
        comdimc.Indent = 20
        comdimc.ItemHeight = 15
        For comdimcx = 0 To 253
            Application.DoEvents()
            Dim myC As New ImageComboBox.ImageComboBoxItem
            myC.ImageIndex = comdimcx
            myC.Text = " " & comdimcx + 1
            comdimc.Items.Add(myC)
        Next
        comdimc.SelectedIndex = Val(comdimc8.Text) - 1
        Comfc.Items.Clear()
        Comfc.DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
        Comfc.ImageList = mainform.ImageList1
        Comfc.Indent = 20
        Comfc.ItemHeight = 15
        For comfcx = 0 To 253
            Application.DoEvents()
            Dim myC As New ImageComboBox.ImageComboBoxItem
            myC.ImageIndex = comfcx
            myC.Text = " " & comfcx + 1
            Comfc.Items.Add(myC)
        Next
        Comfc.SelectedIndex = Val(Comfc8.Text) - 1
        Comarfon.Items.Clear()
        Comarfon.DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
        Comarfon.ImageList = mainform.ImageList1
        Comarfon.Indent = 20
        Comarfon.ItemHeight = 15
        For comarfonx = 0 To 253
            Application.DoEvents()
            Dim myC As New ImageComboBox.ImageComboBoxItem
            myC.ImageIndex = comarfonx
            myC.Text = " " & comarfonx + 1
            Comarfon.Items.Add(myC)
        Next
        Comarfon.SelectedIndex = Val(Comarfon8.Text) - 1
        Comlisto.Items.Clear()
        Comlisto.DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
        Comlisto.ImageList = mainform.ImageList1
        Comlisto.Indent = 20
        Comlisto.ItemHeight = 15
        For comlistox = 0 To 253
            Application.DoEvents()
            Dim myC As New ImageComboBox.ImageComboBoxItem
            myC.ImageIndex = comlistox
            myC.Text = " " & comlistox + 1
            Comlisto.Items.Add(myC)
        Next
        Comlisto.SelectedIndex = Val(Comlisto8.Text) - 1


        comcolt.Items.Clear()
        comcolt.DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
        comcolt.ImageList = mainform.ImageList2
        comcolt.Indent = 20
        comcolt.ItemHeight = 15

        ' Runs for 1, 3, ... 13, seven passes adding two entries each: texts 10 and 20 share image
        ' 0, 30 and 40 share image 1, up to 130 and 140 on image 6. That gives 14 line-weight
        ' choices in steps of 10.
        For comcoltx = 1 To 14 Step 2

            Dim myC As New ImageComboBox.ImageComboBoxItem
            myC.ImageIndex = comcoltx \ 2
            myC.Text = " " & comcoltx * 10

            comcolt.Items.Add(myC)


            Dim myC1 As New ImageComboBox.ImageComboBoxItem

            myC1.ImageIndex = comcoltx \ 2
            myC1.Text = " " & (comcoltx + 1) * 10

            comcolt.Items.Add(myC1)

        Next

        ' Maps a stored weight back to its position: "50" gives 50/10 - 1 = 4, the entry " 50".
        ' The quotient is a Double converted to the Integer index.
        comcolt.SelectedIndex = Val(comcolt88.Text) / 10 - 1

        Combarlt.Items.Clear()
        Combarlt.DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
        Combarlt.ImageList = mainform.ImageList2
        Combarlt.Indent = 20
        Combarlt.ItemHeight = 15
        For combarltx = 1 To 14 Step 2
            Dim myC As New ImageComboBox.ImageComboBoxItem

            myC.ImageIndex = combarltx \ 2
            myC.Text = " " & combarltx * 10
            Combarlt.Items.Add(myC)


            Dim myC1 As New ImageComboBox.ImageComboBoxItem
            myC1.ImageIndex = combarltx \ 2
            myC1.Text = " " & (combarltx + 1) * 10
            Combarlt.Items.Add(myC1)

        Next
        Combarlt.SelectedIndex = Val(combarlt88.Text) / 10 - 1
        combardt.Items.Clear()
        combardt.DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
        combardt.ImageList = mainform.ImageList2
        combardt.Indent = 20
        combardt.ItemHeight = 15
        For combardtx = 1 To 14 Step 2
            Dim myC As New ImageComboBox.ImageComboBoxItem

            myC.ImageIndex = combardtx \ 2
            myC.Text = " " & combardtx * 10
            combardt.Items.Add(myC)


            Dim myC1 As New ImageComboBox.ImageComboBoxItem
            myC1.ImageIndex = combardtx \ 2
            myC1.Text = " " & (combardtx + 1) * 10
            combardt.Items.Add(myC1)

        Next
        combardt.SelectedIndex = Val(combardt88.Text) / 10 - 1
    End Sub


    Private Sub beamstory1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every failing step is skipped and loading continues, so a problem such as a missing
        ' folder or a bad number does not stop the form from opening.
        On Error Resume Next
        Call langu()
        Call cadcolor()
        ' Collapses Li4 to zero width so it is not seen, while Button2 and Button1 still change
        ' its items.
        Li4.Width = 0
        ' first_time_load is cleared at the end of this block, so later loads keep the user's
        ' window size and the border list already built.
        If first_time_load = True Then
            ' Sizes the window from the primary screen: on a 1080-pixel-high screen the height is
            ' 756 and the top is 108, and the width is half the screen width.
            Me.Height = Screen.PrimaryScreen.Bounds.Height * 0.7
            Me.Width = Screen.PrimaryScreen.Bounds.Width * 0.5
            Me.Top = Screen.PrimaryScreen.Bounds.Height * 0.1

            ' "Default" stays at index 0, and each .dxf file name in the Borders folder next to
            ' the executable follows it.
            combokadrcol.Items.Clear()
            combokadrcol.Items.Add("Default")
            Dim d_infoKadr As DirectoryInfo = New DirectoryInfo(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\Borders")
            Dim filesKadr() As FileInfo = d_infoKadr.GetFiles("*.dxf")

            For Each fiKadr As FileInfo In filesKadr
                combokadrcol.Items.Add(fiKadr.Name)
            Next

            first_time_load = False
        End If

        ' Each input is only disabled here when its radio button is unchecked; this step never
        ' re-enables it.
        If RB2.Checked = False Then
            Txtfy.Enabled = False
        End If

        If RB3.Checked = False Then
            Txtdarsad.Enabled = False
        End If

        ' The first label shows the drawing scale directly. The others divide it by their factor
        ' and round to three decimals, so a scale of 100 with a factor of 3 shows "1:33.333".
        lblsp.Text = "1:" & Val(txtsc.Text)
        lblhf.Text = "1:" & Round(Val(txtsc.Text) / Val(txthf.Text), 3)
        lblvf.Text = "1:" & Round(Val(txtsc.Text) / Val(txtvf.Text), 3)
        lblsf.Text = "1:" & Round(Val(txtsc.Text) / Val(txtsf.Text), 3)


        Li1.Items.Clear()
        Dim sng1(999) As String
        Dim mystr As Object = ""
        Dim i As Int32 = 0

        Li1.SelectedIndex = 0
        ' Falls back to the simplex.vcf font name when no font has been chosen.
        If comffont.Text = "" Then
            comffont.Text = "simplex.vcf"
        End If
        CheckBox1.Checked = True
        ' Runs last, after the lists, labels and check box above have been set.
        DG_overlap_beam_loaddata()
    End Sub

End Class
