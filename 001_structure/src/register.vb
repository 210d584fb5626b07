Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Registration dialog: on load it derives a machine serial from board and CPU identifiers, shows
''' it, and checks a stored activation code; the OK button checks a typed code against the same
''' derivation and stores it.
''' </summary>
Public Class register
    Public Shared Table As String
    Public Shared Metod As String
    Public Shared Value As String


    Dim enteredcode As String
    ''' <summary>
    ''' Both API wrappers below fill a caller-supplied ANSI buffer and take its size through nSize.
    ''' </summary>
    Private Declare Function GetComputerName Lib "kernel32" Alias _
        "GetComputerNameA" (ByVal lpBuffer As String, ByRef nSize As _
        Integer) As Integer

    Private Declare Function GetUserName Lib "advapi32.dll" Alias _
        "GetUserNameA" (ByVal lpBuffer As String, ByRef nSize As _
        Integer) As Integer

    ''' <summary>
    ''' Flag values for the uFlags argument of ExitWindowsEx.
    ''' </summary>
    Private Const EWX_LOGOFF As Short = 0
    Private Const EWX_SHUTDOWN As Short = 1
    Private Const EWX_REBOOT As Short = 2
    Private Const EWX_FORCE As Short = 4

    Private Declare Function ExitWindowsEx Lib "user32" (ByVal uFlags _
                        As Integer, ByVal dwReserved As Integer) As Integer

    ''' <summary>
    ''' Set by kam_se_ch_ini: SerkecdECD1 is the serial shown to the user, and SerkecdECD2 is the
    ''' four-character digest that both code checks pass to zoeei.
    ''' </summary>
    Public SerkecdECD1 As String
    Public SerkecdECD2 As String
    ''' <summary>
    ''' Concatenates board and CPU identifiers and returns their MD5 as 32 uppercase hex digits; it
    ''' returns "Error" only when both WMI queries yield nothing.
    ''' </summary>
    Private Function SerialNumber() As String
        Dim Serial As String = ""
        Serial = SystemSerialNumber() + CpuId()
        If Serial = "" Then
            Return "Error"
        Else
            Serial = hash_string(Serial)
            Return Serial
        End If
    End Function

    Private Function ComputerName() As String
        Dim s As String
        ' The API writes a null-terminated name into this space-filled buffer, so splitting at
        ' Chr(0) keeps only the name.
        s = Space(250)
        GetComputerName(s, 251)
        ComputerName = Split(s, Chr(0))(0)
    End Function

    Private Function userName() As String
        Dim s As String
        s = Space(250)
        GetUserName(s, 251)
        userName = Split(s, Chr(0))(0)
    End Function

    ''' <summary>
    ''' Turns a short string into the numeric activation code. Example: "3A9F" becomes hex
    ''' "33413946", which is 859912518; ress/25+ress rounds to 894309019 and ress/185-3*ress rounds
    ''' to -2575089378, so the result is the absolute value 1680780359.
    ''' </summary>
    Private Function zoeei(ByVal input As String) As Double
        Dim ress As Object
        Dim re As Double
        ress = Val(HexToDecimal(StringToHex(input)))
        re = Math.Round((ress / 25) + ress, 0) + Math.Round(ress / 185 - 3 * ress, 0)
        re = Math.Abs(Math.Round(re, 0))
        ' Caps the code at its first ten digits.
        If re.ToString.Length > 10 Then re = Mid(re.ToString, 1, 10)
        Return re

    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If SerialNumber() = "Error" Then
            MsgBox("برنامه قادر به تشخیص سریال نمیباشد", MsgBoxStyle.Critical)
        Else

            Try
                enteredcode = (txtcode.Text).ToLower
                Dim csn As Object = SerkecdECD2
                Dim coderequired As Object
                ' Recomputes the expected code as zoeei's decimal digits followed by the
                ' hexadecimal form of that number, the same way as kam_se_ch_last.
                coderequired = CStr(zoeei(csn))
                coderequired = coderequired & Hex(Val(coderequired))

                ' Every branch inside this Try ends the process with End, so the dialog result
                ' below is set only after a caught exception.
                If txtserial.Text = SerkecdECD1 Then
                    If enteredcode.ToLower = coderequired.ToString.ToLower Then
                        ' &H80000001 is HKEY_CURRENT_USER; the expected code is stored as the
                        ' Installationinfo value that kam_se_ch_last reads on the next load.
                        registry.SetKeyValue(&H80000001, "SOFTWARE\MICROSOFT\WINDOWS\CURRENTVERSION\Uninstall\{6398646D-CD7C-40F4-22B9-CD2E4E6363EK}", "Installationinfo", coderequired, 1)

                        End
                    Else
                        MsgBox("کد ورودی شما اشتباه میباشد", MsgBoxStyle.Critical, "خطا")
                        End
                    End If
                Else
                    End
                End If

            Catch ex As Exception
                MsgBox(Err.Description)
            End Try
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Both link handlers mark their link visited and open a web page through the shell.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        LinkLabel1.LinkVisited = True
        System.Diagnostics.Process.Start("https://vendor.example/shop")
    End Sub
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        LinkLabel2.LinkVisited = True
        System.Diagnostics.Process.Start("https://vendor.example/%d8%b1%d8%a7%d9%87%d9%86%d9%85%d8%a7%db%8c-%d9%81%d8%b9%d8%a7%d9%84%d8%b3%d8%a7%d8%b2%db%8c-%d9%86%d8%b1%d9%85-%d8%a7%d9%81%d8%b2%d8%a7%d8%b1/")
    End Sub

    ''' <summary>
    ''' Runs at form load: it fills the serial fields, shows the serial, makes sure the registry key
    ''' exists, then checks any stored code.
    ''' </summary>
    Sub kam_se_ch_ini()
        Try


            Dim R As String = SerialNumber()

            If R IsNot Nothing Then
                SerkecdECD1 = R
                ' filterHash keeps the first and last two characters of the 32-digit hash.
                SerkecdECD2 = filterHash(R)
            Else
                SerkecdECD1 = "Error"
                SerkecdECD2 = "Error"

            End If

            txtserial.Text = SerkecdECD1

            registry.CreateNewKey(&H80000001, "SOFTWARE\MICROSOFT\WINDOWS\CURRENTVERSION\Uninstall\{6398646D-CD7C-40F4-22B9-CD2E4E6363EK}")

            kam_se_ch_last()

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Sub kam_se_ch_last()

        If SerkecdECD2 = "Error" Then
            MsgBox("ECD is unable to generate a license for your system!!", MsgBoxStyle.Critical)
        Else
            Dim USSN As String = SerkecdECD2

            Dim coderequired As String

            coderequired = zoeei(USSN)
            coderequired = coderequired & Hex(Val(coderequired))


            Dim SaldCode As String = registry.QueryValue(&H80000001, "SOFTWARE\MICROSOFT\WINDOWS\CURRENTVERSION\Uninstall\{6398646D-CD7C-40F4-22B9-CD2E4E6363EK}", "Installationinfo")

            ' Val reads only the leading numeric part of each string, so the test below compares
            ' numbers rather than the exact text matched in OK_Button_Click.
            Dim xu1 As String = SaldCode.ToString.ToLower
            Dim xu2 As String = coderequired.ToString.ToLower

            If Val(xu1) = Val(xu2) Then
                mainform.kamya = True
            End If
        End If


    End Sub
    Private Sub register_Load(sender As Object, e As EventArgs) Handles Me.Load
        kam_se_ch_ini()

    End Sub

    Private Sub txtcode_TextChanged(sender As Object, e As EventArgs) Handles txtcode.TextChanged
        ' The OK button can be used only while a code has been typed.
        If txtcode.Text = "" Then
            Me.OK_Button.Enabled = False
        Else
            Me.OK_Button.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Encodes the input as ASCII bytes (non-ASCII characters become '?') and writes each MD5 byte
    ''' as two uppercase hex digits.
    ''' </summary>
    Function hash_string(ByVal strToHash As String) As String
        Dim md5Obj As New Security.Cryptography.MD5CryptoServiceProvider()
        Dim bytesToHash() As Byte = System.Text.Encoding.ASCII.GetBytes(strToHash)
        bytesToHash = md5Obj.ComputeHash(bytesToHash)
        Dim strResult As String = ""

        For Each b As Byte In bytesToHash
            strResult += b.ToString("X2")
        Next

        Return strResult
    End Function
    ''' <summary>
    ''' Needs at least two characters, since shorter input makes Substring throw. Example: a hash
    ''' starting "3A" and ending "9F" yields "3A9F".
    ''' </summary>
    Function filterHash(ByVal Str As String) As String
        Dim output As String = Nothing

        'now we take the first two digit and the last two digits and mix them toght to create a little hash
        output = Str.Substring(0, 2) + Str.Substring(Str.Length - 2)


        Return output

    End Function

    ''' <summary>
    ''' Parses base-16 text as a 32-bit value; more than eight digits overflow, and eight-digit
    ''' values from 80000000 up read as negative.
    ''' </summary>
    Function HexToDecimal(ByVal Hex As String) As String
        Dim sResult As String = ""
        sResult = Convert.ToInt32(Hex, 16)
        HexToDecimal = sResult
    End Function

    ''' <summary>
    ''' Appends each character's code in uppercase hex, using the function's own name as the
    ''' accumulator, which starts at Nothing. Codes below 16 give a single digit.
    ''' </summary>
    Function StringToHex(ByVal text As String) As String
        For i As Integer = 0 To text.Length - 1
            StringToHex += Asc(text.Substring(i, 1)).ToString("x").ToUpper
        Next
    End Function
    Private Function SystemSerialNumber() As String
        Dim oWMIDiskId As Object = GetObject("WinMgmts:")
        Dim sSerial As String = ""
        ' Joins every baseboard serial with ", "; the Substring below removes the leading
        ' separator.
        For Each oDisk In oWMIDiskId.InstancesOf("Win32_BaseBoard")
            sSerial &= (", " & oDisk.SerialNumber)
        Next
        If sSerial.Length > 0 Then
            sSerial = sSerial.Substring(2)
        End If
        SystemSerialNumber = sSerial
    End Function

    Private Function CpuId() As String
        Const Machine As String = "."
        ' Queries the local machine (".") for each processor's ProcessorId and joins the results
        ' the same way as SystemSerialNumber.
        Dim objWMIService As Object = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" + Machine + "\root\cimv2")
        Dim QueryResults As Object = objWMIService.ExecQuery("Select * from Win32_Processor")

        Dim Result As String = ""

        For Each objClass In QueryResults
            Result = Result + ", " & objClass.ProcessorId
        Next

        If Result.Length > 0 Then
            Result = Result.Substring(2)
        End If

        CpuId = Result
    End Function
End Class
