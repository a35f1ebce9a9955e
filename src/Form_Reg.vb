Imports Microsoft.VisualBasic
Imports System.Math
Imports Microsoft.Office.Tools.Excel
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Core
Imports System.Windows.Forms
Imports System.Data
Imports Microsoft.Win32


''' <summary>
''' Runs product activation for the add-in from a registration dialog. The user first requests a
''' five-digit confirmation code, which is sent to the licensing server along with the email and
''' name fields and kept in the key field. Activation then checks that code and the serial's
''' checksum, and builds a request code from the processor ID and serial. It sends everything to the
''' server and accepts the reply only if the returned code matches a value computed locally. On
''' success it writes the expiry string to the registry, saves the settings through SettingsDalroZo
''' and unlocks the ribbon; Form_Reg_Load later reads these back to show the state and the days
''' left.
''' </summary>
Public Class Form_Reg
    ''' <summary>
    ''' Confirmation code generated by Btn_get_key_Click; Activate_Click compares Key_potdv.Text
    ''' against it, so the get-key step must run first on the same form instance.
    ''' </summary>
    Dim key As String = ""

    ''' <summary>
    ''' Runs the get_key_zapros arithmetic on this machine's processor ID with the fixed string
    ''' "MTDQK" instead of a serial, then applies the same 2c-3 step and adds num2 as Activate_Click
    ''' does, showing the intermediate values in message boxes.
    ''' </summary>
    Sub s1()

        Dim ID As String = ""
        Dim num1 As ULong = 0
        Dim num2 As ULong = 0
        Dim num3 As ULong = 0
        Dim str_1 As String = "MTDQK"

        Dim Processor As Object
        Dim Proc As Object
        Dim strComputer As String
        strComputer = "."
        Dim objwmi As Object = GetObject("winmgmts:\\" & strComputer & "\root\cimv2")
        With objwmi
            Processor = .ExecQuery("Select * from Win32_Processor")
        End With
        For Each Proc In Processor
            ID = Proc.ProcessorId
        Next

        For z = 0 To Len(ID) - 1
            ' Each term is a Double that is rounded back to ULong on assignment, so fractional
            ' parts are lost at every step rather than only at the end.
            num1 = num1 + (Asc(ID(z)) * Asc(ID(z)) / 178 + z * z)
        Next

        For z = 0 To Len(str_1) - 1
            num2 = num2 + (Asc(str_1(z)) ^ (z + 1) / 100) + z * z
        Next

        num3 = num1 * num2

        MsgBox(num1 & " - " & num2 & " - " & num3)
        num3 = (num3 * 2) - 3
        Dim keyxuy As ULong = 0
        keyxuy = num2 + num3

        MsgBox(keyxuy)

    End Sub
    ''' <summary>
    ''' Queries WMI on the local machine ("."); if several processors are returned, the last
    ''' ProcessorId wins, and none leaves an empty string.
    ''' </summary>
    Public Function get_id_proc() As String
        Dim ID As String = ""
        Dim Processor As Object
        Dim Proc As Object
        Dim strComputer As String
        strComputer = "."
        Dim objwmi As Object = GetObject("winmgmts:\\" & strComputer & "\root\cimv2")
        With objwmi
            Processor = .ExecQuery("Select * from Win32_Processor")
        End With
        For Each Proc In Processor
            ID = Proc.ProcessorId
        Next
        Return ID

    End Function

    ''' <summary>
    ''' Resets the saved activation to state "0" with no serial, so the next Load shows "not
    ''' activated"; the PathID registry value is left as it is.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim regFun As New SettingsDalroZo

        regFun.reg_serrial = ""
        regFun.reg_state = "0"
        regFun.Save()
    End Sub

    ''' <summary>
    ''' Shows the saved activation: state "1" fills the serial and the four fields from settings,
    ''' then reads the expiry string from the PathID registry value.
    ''' </summary>
    Private Sub Form_Reg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim regFun As New SettingsDalroZo
        If regFun.reg_state = "1" Then
            Lab_activate.Text = "Активация выполнена"
            Lab_activate.ForeColor = Color.Green
            Lab_serial.Text = "Серийный номер: " & regFun.reg_serrial
            pole1.Text = regFun.reg_pole1
            pole2.Text = regFun.reg_pole2
            pole3.Text = regFun.reg_pole3
            pole4.Text = regFun.reg_pole4
            Box_Serrial.Text = regFun.reg_serrial
            Dim ss = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\MSCF", "PathID", Nothing)
            If ss IsNot Nothing Then
                ' Only a 22-character stored value is passed to GC_DLL.get_date; any other length
                ' leaves the days label untouched.
                If Len(ss) = 22 Then
                    Dim date_norm As Date
                    date_norm = GC_DLL.get_date(ss)
                    Dim Interval As System.TimeSpan
                    Dim date_now As Date
                    date_now = DateTime.Now
                    Interval = date_norm.Subtract(date_now)

                    ' TimeSpan.Days truncates toward zero, so an expiry later today still counts
                    ' as 0 days left rather than expired.
                    If Interval.Days >= 0 Then
                        Lab_dney.Text = "Осталось дней: " & Interval.Days
                    Else
                        Lab_activate.Text = "Период активации истек"
                        Lab_activate.ForeColor = Color.Red
                        Lab_dney.Text = "Осталось дней: 0"
                    End If

                End If
            End If
        Else
            Lab_activate.Text = "Активация не выполнена"
            Lab_activate.ForeColor = Color.Red
            Lab_serial.Text = ""
            Lab_dney.Text = ""

        End If
    End Sub

    ''' <summary>
    ''' Accepts "XXXX-XXXX" or eight characters without a hyphen. For "ABCD-EFGH", InStr finds the
    ''' hyphen at 5, and Mid(1,4) &amp; Mid(6) gives "ABCDEFGH".
    ''' </summary>
    Public Function check_serrial() As Boolean
        Dim ik1 As Long = 1
        Dim ik2 As Long = 0

        Dim serrial As String = Box_Serrial.Text
        If Len(serrial) = 9 Then
            Dim s As Integer = InStr(serrial, "-")
            If s > 0 Then
                serrial = Mid(serrial, 1, s - 1) & Mid(serrial, s + 1)
            End If
        End If

        If Len(serrial) = 8 Then
            For i As Integer = 0 To 7
                ik2 = Asc(serrial(i))
                ' "/" is floating division, so each step multiplies by the character code, divides
                ' by 10 and rounds back to Long.
                ik1 = ik1 * ik2 / 10
            Next

            ' Both tests must hold: the running product must be a multiple of 9173, and ik2, the
            ' code of the last character, must be divisible by 3, e.g. "0" (48) passes and "1"
            ' (49) fails.
            If ((ik1) Mod 9173 = 0) And (ik2 Mod 3) = 0 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Full activation sequence: confirmation code, serial checksum, required fields, server
    ''' request, then verification of the server's code before anything is saved.
    ''' </summary>
    Private Sub Activate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Activate.Click
        If key <> Key_potdv.Text Then
            MsgBox("Не верный код подтверждения.")
            Exit Sub
        End If

        Dim sn_pc As String = ""
        Dim id_proc As String = ""
        Dim code_activ As ULong = 0
        Dim sn_errors_pov As String = ""
        Dim state As String = ""
        Dim exp_date As String = ""
        Dim sn_new As Long = 0
        Dim sn_Norm As String = ""
        Dim sn_activate As String = ""

        On Error GoTo err
        Dim regFun As New SettingsDalroZo

        If check_serrial() = False Then
            MsgBox("Неверный серийный номер")
            Exit Sub
        End If

        ' Re-strips the hyphen from the box text so sn_pc matches the eight characters that
        ' check_serrial validated.
        If Len(pole1.Text) > 0 And Len(Box_Serrial.Text) > 7 Then

            If InStr(Box_Serrial.Text, "-") > 0 Then
                sn_pc = Mid(Box_Serrial.Text, 1, InStr(Box_Serrial.Text, "-") - 1) & Mid(Box_Serrial.Text, InStr(Box_Serrial.Text, "-") + 1)
            Else
                sn_pc = Box_Serrial.Text
            End If
        Else
            MsgBox("Заполните необходимые поля.")
            Exit Sub
        End If

        id_proc = get_id_proc()
        ' The ULong request code is what the server receives as "code" and is later reused to
        ' verify its answer.
        code_activ = get_key_zapros(id_proc, sn_pc)

        Dim url As String = "http://licensing.example/activation?serial_number=" & sn_pc & "&computer_ID=" & id_proc & "&code=" & code_activ & "&field_1=" & pole1.Text & "&field_2=" & pole2.Text & "&field_3=" & pole3.Text & "&field_4=" & pole4.Text & "&field_5=" & Environment.UserName.ToString & "&version_gc=" & My.Application.Info.Version.ToString
        Dim sURI As String = Uri.EscapeUriString(url)

        Dim winhttp As Object = CreateObject("MSXML2.XMLHTTP")
        If Err.Number <> 0 Then
            winhttp = CreateObject("MSXML.XMLHTTPRequest")
        End If
        winhttp.Open("GET", sURI, False)
        winhttp.Send()

        Dim htmlcode As String = winhttp.responseText
        sn_errors_pov = get_value_from_response(htmlcode, "error")

        If sn_errors_pov <> 0 Then
            ' Server errors 11 to 14 have their own error_desc text shown to the user without
            ' logging or offering a report.
            If sn_errors_pov = "11" Or sn_errors_pov = "12" Or sn_errors_pov = "13" Or sn_errors_pov = "14" Then
                MsgBox(get_value_from_response(htmlcode, "error_desc"))
                Exit Sub
            End If
            MsgBox("Ошибка активации -1.")
            to_log(sn_pc, id_proc, code_activ, sURI, htmlcode)
            If MsgBox("В процессе активации произошла ошибка." & Chr(13) & Chr(10) & "Отправить отчет об ошибке разработчику?", MsgBoxStyle.YesNo, "Активация") = MsgBoxResult.Yes Then

                mail.MailClass.sent_mail("Ошибка активации -1", Log_activation.Text, "support@mail.example")
            End If
            winhttp = Nothing
            Exit Sub
        End If

        ' Position-weighted sum of the serial's character codes, e.g. "AB" gives 65*1 + 66*2 =
        ' 197.
        For index As Integer = 0 To Len(sn_pc) - 1
            sn_new = sn_new + (Asc(sn_pc(index)) * (index + 1))
        Next

        ' From here the transformed value is the one logged on failure, while the error -1 path
        ' above logs the raw request code.
        code_activ = (code_activ * 2) - 3
        sn_activate = get_value_from_response(htmlcode, "code")

        If IsNumeric(sn_activate) Then
            ' The reply is accepted only when its numeric "code" equals the weighted serial sum
            ' plus 2*request-3, both computed locally.
            If CDbl(sn_activate) = (sn_new + code_activ) Then
                exp_date = get_value_from_response(htmlcode, "expired_date")

                ' PathID holds the server's expired_date string, which Form_Reg_Load later reads
                ' back and length-checks.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\MSCF", "PathID", exp_date)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\MSCF", "LowDisk", "True")

                Lab_activate.Text = "Активация выполнена"
                Lab_activate.ForeColor = Color.Green
                Lab_serial.Text = "Серийный номер: " & Box_Serrial.Text

                Dim date_norm As Date
                date_norm = GC_DLL.get_date(exp_date)
                Dim Interval As System.TimeSpan
                Dim date_now As Date
                date_now = DateTime.Now
                Interval = date_norm.Subtract(date_now)
                If Interval.Days >= 0 Then
                    Lab_dney.Text = "Осталось дней: " & Interval.Days
                End If
                to_log(sn_pc, id_proc, code_activ, sURI, htmlcode)

                regFun.reg_state = "1"
                regFun.reg_serrial = Box_Serrial.Text
                regFun.Oshibka_activacii_prob_versii = True
                regFun.reg_pole1 = pole1.Text
                regFun.reg_pole2 = pole2.Text
                regFun.reg_pole3 = pole3.Text
                regFun.reg_pole4 = pole4.Text

                regFun.Save()

                ' Hides the activate button and enables the menu, settings and search controls on
                ' the ribbon for this session.
                Globals.Ribbons.Ribbon1.Btn_activate.Visible = False
                Globals.Ribbons.Ribbon1.Menu1.Enabled = True
                Globals.Ribbons.Ribbon1.BtnSettings.Enabled = True
                Globals.Ribbons.Ribbon1.Btn_Find.Enabled = True

            Else
                MsgBox("Ошибка активации 2. Коды активации не соответствуют.")
                to_log(sn_pc, id_proc, code_activ, sURI, htmlcode)
                If MsgBox("В процессе активации произошла ошибка." & Chr(13) & Chr(10) & "Отправить отчет об ошибке разработчику?", MsgBoxStyle.YesNo, "Активация") = MsgBoxResult.Yes Then

                    mail.MailClass.sent_mail("Ошибка активации -1", Log_activation.Text, "support@mail.example")
                End If
            End If
        Else
            MsgBox("Ошибка активации 3. Код активации отсутствует.")
            to_log(sn_pc, id_proc, code_activ, sURI, htmlcode)
            If MsgBox("В процессе активации произошла ошибка." & Chr(13) & Chr(10) & "Отправить отчет об ошибке разработчику?", MsgBoxStyle.YesNo, "Активация") = MsgBoxResult.Yes Then

                mail.MailClass.sent_mail("Ошибка активации -1", Log_activation.Text, "support@mail.example")
            End If
        End If
        winhttp = Nothing
' Also reached when the code above finishes normally; the Err.Number test keeps the success path
' silent.
err:
        If Err.Number > 0 Then
            MsgBox("Ошибка 0. " & Chr(13) & Err.Description)
            to_log(sn_pc, id_proc, code_activ, sURI, htmlcode)
            If MsgBox("В процессе активации произошла ошибка." & Chr(13) & Chr(10) & "Отправить отчет об ошибке разработчику?", MsgBoxStyle.YesNo, "Активация") = MsgBoxResult.Yes Then

                mail.MailClass.sent_mail("Ошибка активации -1", Log_activation.Text, "support@mail.example")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds Log_activation as six labelled lines; sent_mail takes this text, so to_log must run
    ''' before the report is offered.
    ''' </summary>
    Public Sub to_log(ByVal sn As String, ByVal id_proc As String, ByVal key_zapros As String, ByVal sURI As String, ByVal htmlcode As String)
        Log_activation.Clear()
        Log_activation.Text = "SN=" & sn
        Log_activation.Text = Log_activation.Text & vbNewLine & "ID=" & id_proc
        Log_activation.Text = Log_activation.Text & vbNewLine & "Key_zapros=" & key_zapros
        Log_activation.Text = Log_activation.Text & vbNewLine & "ver=" & My.Application.Info.Version.ToString()
        Log_activation.Text = Log_activation.Text & vbNewLine & "Zapros=" & sURI
        Log_activation.Text = Log_activation.Text & vbNewLine & "Otvet=" & htmlcode

    End Sub

    ''' <summary>
    ''' Combines two sums, one over the processor ID (code squared / 178 + i squared) and one over
    ''' the serial (code^(i+1) / 100 + i squared). Each sum is rounded to ULong at every step before
    ''' they are multiplied. For a one-character ID "A", 4225/178 = 23.7 rounds to 24.
    ''' </summary>
    Public Function get_key_zapros(ByVal id_proc As String, ByVal serrial As String) As String
        Dim num1 As ULong = 0
        Dim num2 As ULong = 0
        Dim num3 As ULong = 0
        For i As Integer = 0 To Len(id_proc) - 1
            num1 = num1 + (Asc(id_proc(i)) * Asc(id_proc(i)) / 178 + i * i)
        Next

        For i As Integer = 0 To Len(serrial) - 1
            num2 = num2 + (Asc(serrial(i)) ^ (i + 1) / 100) + i * i
        Next

        num3 = num1 * num2
        Return num3
    End Function

    ''' <summary>
    ''' After the fourth character is typed, appends the hyphen and puts the caret after it so
    ''' typing continues in the second group.
    ''' </summary>
    Private Sub Box_Serrial_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Box_Serrial.KeyUp
        If Len(Box_Serrial.Text) = 4 Then
            Box_Serrial.Text = Box_Serrial.Text & "-"
            Box_Serrial.SelectionStart = 5
        End If
    End Sub

    ''' <summary>
    ''' Returns the text between the first &lt;teg&gt; and &lt;/teg&gt;. For
    ''' "&lt;error&gt;0&lt;/error&gt;" with teg "error", pos1 = 1+5+2 = 8, pos2 = 9, and the result
    ''' is "0". A missing opening tag returns a fixed error message instead of a value.
    ''' </summary>
    Public Function get_value_from_response(ByVal response As String, ByVal teg As String) As String

        If InStr(response, "<" & teg & ">") > 0 Then
            Dim pos1 As Integer = InStr(response, "<" & teg & ">") + Len(teg) + 2
            Dim pos2 As Integer = InStr(response, "</" & teg & ">")
            Return Mid(response, pos1, pos2 - pos1)
        Else
            Return "Ошибка ответа сервера 3."
        End If

    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sends a new confirmation code to the email in pole1 and only then enables Btn_Activate. Each
    ''' click replaces the code stored in key.
    ''' </summary>
    Private Sub Btn_get_key_Click(sender As Object, e As EventArgs) Handles Btn_get_key.Click

        On Error GoTo err
        If check_serrial() = False Then
            MsgBox("Неверный серийный номер")
            Exit Sub
        End If

        If Len(pole1.Text) = 0 Or Len(Box_Serrial.Text) < 8 Then
            MsgBox("Заполните необходимые поля.")
            Exit Sub
        End If

        Dim rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
        Dim rnd_bytes(3) As Byte
        rng.GetBytes(rnd_bytes)
        ' Four random bytes read as UInt32, reduced mod 100000 and zero-padded, so 42 becomes
        ' "00042".
        key = Format(BitConverter.ToUInt32(rnd_bytes, 0) Mod 100000UI, "00000")

        Dim url As String = "http://licensing.example/proverka_email?email=" & pole1.Text & "&fio=" & pole2.Text & "&code=" & key

        Dim sURI As String = Uri.EscapeUriString(url)

        Dim winhttp As Object = CreateObject("MSXML2.XMLHTTP")
        If Err.Number <> 0 Then
            winhttp = CreateObject("MSXML.XMLHTTPRequest")
        End If
        winhttp.Open("GET", sURI, False)
        winhttp.Send()
        ' Locks the email field once the code is sent, so activation uses the address the code
        ' went to.
        pole1.Enabled = False
        Btn_Activate.Enabled = True
err:
        If Err.Number > 0 Then
            MsgBox("Ошибка отправки кода подтверждения.")
        End If

    End Sub

End Class
