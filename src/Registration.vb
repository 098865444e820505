Public Class Registration
    Public stringRegistrationKey As String

    Private Sub buttonClose_Click(sender As System.Object, e As System.EventArgs) Handles buttonClose.Click
        ' Close the Registration window
        Me.Close()
    End Sub

    Private Sub textboxRegKey1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles textboxRegKey1.KeyPress
        ' this procedure prevents invalid characters from being entered.  It also automatically jumps
        ' to the next box when the correct number of characters have been entered.  It's copied
        ' four times in the registration window - once for each registration textbox.

        Select Case e.KeyChar
            Case "A"c To "F"c, "H"c, "J"c, "K"c, "L"c, "M"c, "N"c, "P"c, "R"c, "T"c, "V"c To "Z"c, "0"c To "9"c, "$"c, "?"c
                ' allow upper case A through F, and select upper case characters,
                ' digits, dollar sign, and question mark
                e.Handled = False

                If (textboxRegKey1.Text.Length >= 3) Then
                    textboxRegKey2.Focus()
                End If
            Case "a"c To "f"c, "h"c, "j"c, "k"c, "l"c, "m"c, "n"c, "p"c, "r"c, "t"c, "v"c To "z"c
                ' allow lower case a through f, and select lower case characters - however,
                ' uppercase them
                Dim keychar As String

                keychar = e.KeyChar
                e.KeyChar = keychar.ToUpper
                e.Handled = False

                If (textboxRegKey1.Text.Length >= 3) Then
                    textboxRegKey2.Focus()
                End If
            Case Else
                ' don't allow any other characters
                e.Handled = True
        End Select

    End Sub

    Private Sub textboxRegKey2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles textboxRegKey2.KeyPress
        ' this procedure prevents invalid characters from being entered.  It also automatically jumps
        ' to the next box when the correct number of characters have been entered.  It's copied
        ' four times in the registration window - once for each registration textbox.

        Select Case e.KeyChar
            Case "A"c To "F"c, "H"c, "J"c, "K"c, "L"c, "M"c, "N"c, "P"c, "R"c, "T"c, "V"c To "Z"c, "0"c To "9"c, "$"c, "?"c
                ' allow upper case A through F, and select upper case characters,
                ' digits, dollar sign, and question mark
                e.Handled = False

                If (textboxRegKey2.Text.Length >= 3) Then
                    textboxRegKey3.Focus()
                End If
            Case "a"c To "f"c, "h"c, "j"c, "k"c, "l"c, "m"c, "n"c, "p"c, "r"c, "t"c, "v"c To "z"c
                ' allow lower case a through f, and select lower case characters - however,
                ' uppercase them
                Dim keychar As String

                keychar = e.KeyChar
                e.KeyChar = keychar.ToUpper
                e.Handled = False

                If (textboxRegKey2.Text.Length >= 3) Then
                    textboxRegKey3.Focus()
                End If
            Case Else
                ' don't allow any other characters
                e.Handled = True
        End Select
    End Sub

    Private Sub textboxRegKey3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles textboxRegKey3.KeyPress
        ' this procedure prevents invalid characters from being entered.  It also automatically jumps
        ' to the next box when the correct number of characters have been entered.  It's copied
        ' four times in the registration window - once for each registration textbox.

        Select Case e.KeyChar
            Case "A"c To "F"c, "H"c, "J"c, "K"c, "L"c, "M"c, "N"c, "P"c, "R"c, "T"c, "V"c To "Z"c, "0"c To "9"c, "$"c, "?"c
                ' allow upper case A through F, and select upper case characters,
                ' digits, dollar sign, and question mark
                e.Handled = False

                If (textboxRegKey3.Text.Length >= 3) Then
                    textboxRegKey4.Focus()
                End If
            Case "a"c To "f"c, "h"c, "j"c, "k"c, "l"c, "m"c, "n"c, "p"c, "r"c, "t"c, "v"c To "z"c
                ' allow lower case a through f, and select lower case characters - however,
                ' uppercase them
                Dim keychar As String

                keychar = e.KeyChar
                e.KeyChar = keychar.ToUpper
                e.Handled = False

                If (textboxRegKey3.Text.Length >= 3) Then
                    textboxRegKey4.Focus()
                End If
            Case Else
                ' don't allow any other characters
                e.Handled = True
        End Select
    End Sub

    Private Sub textboxRegKey4_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles textboxRegKey4.KeyPress
        ' this procedure prevents invalid characters from being entered.  It also automatically jumps
        ' to the next box when the correct number of characters have been entered.  It's copied
        ' four times in the registration window - once for each registration textbox.

        Select Case e.KeyChar
            Case "A"c To "F"c, "H"c, "J"c, "K"c, "L"c, "M"c, "N"c, "P"c, "R"c, "T"c, "V"c To "Z"c, "0"c To "9"c, "$"c, "?"c
                ' allow upper case A through F, and select upper case characters,
                ' digits, dollar sign, and question mark
                e.Handled = False

                If (textboxRegKey4.Text.Length >= 3) Then
                    buttonRegister.Focus()
                End If
            Case "a"c To "f"c, "h"c, "j"c, "k"c, "l"c, "m"c, "n"c, "p"c, "r"c, "t"c, "v"c To "z"c
                ' allow lower case a through f, and select lower case characters - however,
                ' uppercase them
                Dim keychar As String

                keychar = e.KeyChar
                e.KeyChar = keychar.ToUpper
                e.Handled = False

                If (textboxRegKey4.Text.Length >= 3) Then
                    buttonRegister.Focus()
                End If
            Case Else
                ' don't allow any other characters
                e.Handled = True
        End Select

    End Sub

    Private Sub buttonRegister_Click(sender As System.Object, e As System.EventArgs) Handles buttonRegister.Click
        ' this is the registration validation code.  I'm not 100% sure how this works, but I can describe
        ' its functionality.  funcGetMd5Hash is called and passed a string comprised of licensee and serial #.
        ' funcGetMd5Hash calculates the MD5 Hash for that string.  This next chunk of code converts it to
        ' uppercase, then reverses that MD5 string.  Then, it swaps the first 16 characters of the
        ' MD5 string with the second 16.  The code is then used to calculate
        ' what the actual 16 character string should be by referencing a hexadecimal string.  The generated
        ' registration code is then compared to what was entered.

        Dim stringLicensee As String = ""
        Dim stringSerial As String = ""
        Dim stringInput As String
        Dim stringMd5 As String = ""
        Dim stringKeyTemp As String = ""
        Dim registrationkey As String = ""
        Dim temp1 As String = ""
        Dim integerSum As Integer = 0
        Dim integerHex1 As Integer = 0
        Dim integerHex2 As Integer = 0
        Dim integerLoop As Integer

        stringLicensee = textboxLicensee.Text.Trim
        stringSerial = textboxSerial.Text.ToUpper.Trim

        stringInput = "SiteDLs" + stringLicensee + stringSerial
        stringRegistrationKey = textboxRegKey1.Text + textboxRegKey2.Text + textboxRegKey3.Text + textboxRegKey4.Text

        stringMd5 = funcGetMd5Hash(stringInput).ToUpper

        For integerLoop = stringMd5.Length - 1 To 0 Step -1
            stringKeyTemp = stringKeyTemp & stringMd5.Substring(integerLoop, 1)
        Next

        temp1 = stringKeyTemp.Substring(16, 16) & stringKeyTemp.Substring(0, 16)

        For integerLoop = 0 To temp1.Length - 1 Step 2
            integerHex1 = "0123456789ABCDEF".IndexOf(temp1.Substring(integerLoop, 1))
            integerHex2 = "0123456789ABCDEF".IndexOf(temp1.Substring(integerLoop + 1, 1))
            integerSum = integerHex1 + integerHex2
            registrationkey += "0123456789ABCDEF$HJKLMNPRT?VWXYZ".Substring(integerSum, 1)
        Next

        stringKeyTemp = registrationkey

        If stringRegistrationKey.Length <> 16 Then
            MessageBox.Show("The key you entered is invalid.  Please re-enter.", _
                            "Registration Error", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            textboxRegKey1.Text = ""
            textboxRegKey2.Text = ""
            textboxRegKey3.Text = ""
            textboxRegKey4.Text = ""
            textboxRegKey1.Focus()
        Else
            If stringRegistrationKey = stringKeyTemp Then
                ' Registration Key is valid... Register SiteDLs and set licensed to true

                Dim stringTemp As String

                stringTemp = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\ALRORIO Software\SiteDLs", "keyRegName", ""))
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\ALRORIO Software\SiteDLs", "keyRegName", stringLicensee)
                stringTemp = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\ALRORIO Software\SiteDLs", "keySerial", ""))
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\ALRORIO Software\SiteDLs", "keySerial", stringSerial)
                stringTemp = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\ALRORIO Software\SiteDLs", "keyRegCode", ""))
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\ALRORIO Software\SiteDLs", "keyRegCode", stringKeyTemp)

                booleanLicensed = True

                ' disable register menu item
                My.Forms.SiteDLs.RegisterToolStripMenuItem.Enabled = False

                MessageBox.Show("SiteDLs has been successfully registered.", _
                                "Registration Successful", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)

                ' close Registration window
                buttonClose_Click(sender, e)
            Else
                MessageBox.Show("Key not valid.  Make sure you've entered the data correctly.", _
                                "Registration Error", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
            End If
        End If

    End Sub

    Private Sub Registration_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.TopMost = True
    End Sub
End Class
