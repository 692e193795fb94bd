Option Compare Text
Imports Microsoft.Win32
Imports System.IO
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Const HKEY_LOCAL_MACHINE = &H80000002

    Private Sub BtnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCopy.Click
        Try
            My.Computer.Clipboard.SetText(TxtKey.Text)
            MessageBox.Show("Copied to Clipboard! Press Ctrl+V to Paste", "WinGuggle", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "WinGuggle", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub LinkMe_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkMe.LinkClicked, LinkLabel1.LinkClicked, LinkLabel3.LinkClicked
        ' Failures to start the browser are ignored.
        Try
            System.Diagnostics.Process.Start("http://blog.vendor.example")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked, LinkLabel4.LinkClicked, LinkLabel2.LinkClicked
        Try
            If sender Is LinkLabel2 Then
                System.Diagnostics.Process.Start("http://blog.vendor.example/2007/11/winbubbles-features-gap.html")
            ElseIf sender Is LinkLabel4 Then
                System.Diagnostics.Process.Start("http://blog.vendor.example/2008/01/winguggle-get-your-windows-vista.html")
            ElseIf sender Is LinkLabel5 Then
                System.Diagnostics.Process.Start("http://blog.vendor.example/2008/06/vistaxp-how-to-customize-your-oem.html")
            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Function ReadOEMInfo() As Boolean
        'Get Value from Registry
        Dim LogoPath As String = ""
        Dim Manufacturer As String = ""
        Dim Model As String = ""
        Dim SupportURL As String = ""
        Dim SupportHour As String = ""
        Dim SupportPhone As String = ""

        ' This is the same test as in SaveOEMInfo. A missing key or value gives Nothing, which
        ' shows as an empty textbox.
        If InStr(LCase(Label17.Text), "vista") > 0 Or InStr(LCase(Label17.Text), "windows 7") > 0 Or InStr(LCase(Label17.Text), "8") > 0 Or InStr(LCase(Label17.Text), "10") > 0 Then
            Try
                LogoPath = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "logo", Nothing)
                Manufacturer = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "Manufacturer", Nothing)
                Model = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "Model", Nothing)
                SupportURL = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportURL", Nothing)
                SupportHour = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportHours", Nothing)
                SupportPhone = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportPhone", Nothing)
            Catch ex As Exception
                MessageBox.Show("Error: " & ex.Message, "Winbubble", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
            ' File.Exists returns False for Nothing or "", so a missing logo value falls through
            ' to the placeholder image.
            If File.Exists(LogoPath) Then
                Try
                    PictOEMlogo.ImageLocation = LogoPath
                Catch ex As Exception
                    MessageBox.Show("Error: " & ex.Message, "Winguggle", MessageBoxButtons.OK, MessageBoxIcon.Error)


                End Try
                ' In the registry branch the result is True only when the logo file exists. The
                ' other fields are filled either way.
                ReadOEMInfo = True
            Else
                ReadOEMInfo = False
                ' The placeholder is looked up under the application folder, not the working
                ' directory.
                PictOEMlogo.ImageLocation = AppDomain.CurrentDomain.BaseDirectory() & "icons\nooemlogo.png"

            End If


            TxtManufacturer.Text = Manufacturer
            TxtLogo.Text = LogoPath
            TxtModel.Text = Model
            TxtWebsite.Text = SupportURL
            TxtTime.Text = SupportHour
            TxtPhone.Text = SupportPhone

            Call InitialTxtState()
        ElseIf File.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMINFO.ini") Then
            'Open what OEM information is available
            Call OpenOEMXP(System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMINFO.ini")
            If File.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMLogo.bmp") Then
                TxtLogo.Text = System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMLogo.bmp"
                Try
                    PictOEMlogo.ImageLocation = TxtLogo.Text
                Catch ex As Exception
                    MessageBox.Show("Error: " & ex.Message, "Winguggle", MessageBoxButtons.OK, MessageBoxIcon.Error)


                End Try

            Else
                PictOEMlogo.ImageLocation = AppDomain.CurrentDomain.BaseDirectory() & "icons\nooemlogo.png"
                TxtLogo.Text = ""
            End If
            ' The ini branch returns True whether or not OEMLogo.bmp exists. The result is False
            ' only when neither source applies.
            ReadOEMInfo = True
        Else
            ReadOEMInfo = False
        End If


    End Function
    Public Sub OpenOEMXP(ByVal StrFilename As String)
        Dim LoopStr As String
        Dim objReader As StreamReader
        ' LoopNo is Static, so it keeps its count between calls. It goes back to 0 only after the
        ' read loop ends, including by Exit Do.
        Static LoopNo As Integer = 0
        Shell("Attrib -r -h -s " & StrFilename, vbHide)
        Try

            TxtWebsite.Enabled = True
            TxtPhone.Enabled = True
            TxtTime.Enabled = True
            BtnSupport.Visible = False

            If File.Exists(StrFilename) Then


                objReader = New StreamReader(StrFilename)
                Do While objReader.Peek() <> -1
                    LoopStr = objReader.ReadLine()
                    LoopNo += 1
                    If LoopNo = 2 Then
                        If LoopStr <> "" Then

                            ' Keeps the text after the first "=", so "Model=X200" gives "X200". A
                            ' line with no "=" is kept whole, because InStr returns 0 and Mid then
                            ' starts at 1.
                            TxtManufacturer.Text = Mid(LoopStr, InStr(LoopStr, "=") + 1)
                        End If

                    ElseIf LoopNo = 3 Then
                        If LoopStr <> "" Then
                            TxtModel.Text = Mid(LoopStr, InStr(LoopStr, "=") + 1)
                        End If
                    ElseIf LoopNo = 6 Then

                        If LoopStr <> "" Then
                            TxtWebsite.Text = Mid(LoopStr, InStr(LoopStr, "=") + 1)
                        End If

                    ElseIf LoopNo = 8 Then

                        If LoopStr <> "" Then
                            TxtTime.Text = Mid(LoopStr, InStr(LoopStr, "=") + 1)
                        End If

                    ElseIf LoopNo = 9 Then

                        If LoopStr <> "" Then
                            TxtPhone.Text = Mid(LoopStr, InStr(LoopStr, "=") + 1)
                        End If

                    ElseIf LoopNo > 9 Then


                        If LoopStr <> "" Then
                            TxtWebsite.Enabled = False
                            TxtPhone.Enabled = False
                            TxtTime.Enabled = False
                            BtnSupport.Visible = True
                            Exit Do

                        End If


                    End If



                Loop
                LoopNo = 0
                objReader.Close()
            End If

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Winguggle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Public Sub SaveOEMXP(ByVal StrFilename As String)
        Try
            ' The line order is the one OpenOEMXP reads: lines 2, 3, 6, 8 and 9.
            Dim fsw As StreamWriter = New StreamWriter(StrFilename, False)
            fsw.WriteLine("[General]")
            fsw.WriteLine("Manufacturer=" & TxtManufacturer.Text)
            fsw.WriteLine("Model=" & TxtModel.Text)
            fsw.WriteLine("")
            fsw.WriteLine("[Support Information]")
            fsw.WriteLine("Line1=" & TxtWebsite.Text)
            fsw.WriteLine("Line2=")
            fsw.WriteLine("Line3=" & TxtTime.Text)
            fsw.WriteLine("Line4=" & TxtPhone.Text)
            fsw.Close()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Winguggle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Decodes the product key held in the DigitalProductId value of "windows", "officeNN" or
    ''' "works". Returns "" when there is no such value.
    ''' </summary>
    Public Function GetWindowsCDKey(ByVal Product As String) As String
        Const KeyChars As String = "BCDFGHJKMPQRTVWXY2346789"
        Dim rk As RegistryKey
        Dim DigitalProductId As Byte() = Nothing
        Try
            If Product = "windows" Then
                DigitalProductId = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "DigitalProductId", Nothing)
            Else
                If Product = "works" Then
                    rk = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Works\Registration")
                Else
                    rk = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Office\" & Mid(Product, 7) & ".0\Registration")
                End If
                If rk IsNot Nothing Then
                    For Each SubKeyName As String In rk.GetSubKeyNames
                        DigitalProductId = rk.OpenSubKey(SubKeyName).GetValue("DigitalProductId", Nothing)
                        If DigitalProductId IsNot Nothing Then Exit For
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "WinGuggle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        If DigitalProductId Is Nothing Then Return ""

        ' The key is 15 bytes from offset 52, read as one number in base 24.
        Dim KeyBytes(14) As Byte
        Array.Copy(DigitalProductId, 52, KeyBytes, 0, 15)
        Dim Key As String = ""
        For i As Integer = 24 To 0 Step -1
            Dim Current As Integer = 0
            For j As Integer = 14 To 0 Step -1
                Current = Current * 256 + KeyBytes(j)
                KeyBytes(j) = Current \ 24
                Current = Current Mod 24
            Next
            Key = KeyChars.Chars(Current) & Key
            If i Mod 5 = 0 And i <> 0 Then Key = "-" & Key
        Next
        Return Key
    End Function

    Public Function ReadUserInfo() As Boolean
        Dim RegOwner As String
        Dim RegOrg As String

        RegOwner = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "RegisteredOwner", Nothing)
        RegOrg = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "RegisteredOrganization", Nothing)
        ' The textboxes are overwritten only when at least one value is non-empty. The result is
        ' True only when an owner is set.
        If RegOwner <> "" Or RegOrg <> "" Then
            TxtOwner.Text = RegOwner
            TxtOrg.Text = RegOrg
        End If
        If RegOwner = "" Then
            ReadUserInfo = False
        Else
            ReadUserInfo = True
        End If


    End Function
    ''' <summary>
    ''' Marks the form as unchanged by setting white backgrounds and disabling Apply.
    ''' </summary>
    Public Sub InitialTxtState()

        BtnApply.Enabled = False
        TxtManufacturer.BackColor = Color.White
        TxtModel.BackColor = Color.White
        TxtPhone.BackColor = Color.White
        TxtWebsite.BackColor = Color.White
        TxtTime.BackColor = Color.White
        TxtOrg.BackColor = Color.White
        TxtOwner.BackColor = Color.White

        BtnApply.BackColor = Color.White
    End Sub
    Function SaveOEMInfo() As Boolean
        Dim rk As Microsoft.Win32.RegistryKey
        Try

            ' The registry branch is taken when Label17 text contains "vista", "windows 7", "8" or
            ' "10" anywhere. ReadOEMInfo and BtnOEM_Click use the same test, so all three must
            ' change together.
            If InStr(LCase(Label17.Text), "vista") > 0 Or InStr(LCase(Label17.Text), "8") > 0 Or InStr(LCase(Label17.Text), "10") > 0 Or InStr(LCase(Label17.Text), "windows 7") > 0 Then
                If File.Exists(TxtLogo.Text) Then
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "logo", TxtLogo.Text)
                    ' The logo path is written to both keys so they hold the same file.
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winsat\WindowsExperienceIndexOemInfo", "Logo", TxtLogo.Text)
                Else
                    ' An empty or missing logo path deletes the stored value, but only when it
                    ' holds text. A missing value reads as Nothing, which compares equal to ""
                    ' here.
                    If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "logo", Nothing) <> "" Then
                        rk = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", True)
                        rk.DeleteValue("logo", False)
                        rk.Close()
                    End If
                    ' The Winsat copy of the logo is set to an empty string rather than deleted.
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winsat\WindowsExperienceIndexOemInfo", "Logo", "")
                End If


                ' Every field follows the same rule. Non-blank text is written as typed,
                ' untrimmed. Blank or whitespace-only text removes the value if it is set.
                ' DeleteValue with False does not throw when the value is already gone.
                If Trim(TxtManufacturer.Text) <> "" Then
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "Manufacturer", TxtManufacturer.Text)
                Else
                    If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "Manufacturer", Nothing) <> "" Then
                        rk = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", True)
                        rk.DeleteValue("Manufacturer", False)
                        rk.Close()
                    End If
                End If


                If Trim(TxtModel.Text) <> "" Then
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "Model", TxtModel.Text)
                Else
                    If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "Model", Nothing) <> "" Then
                        rk = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", True)
                        rk.DeleteValue("Model", False)
                        rk.Close()
                    End If
                End If


                If Trim(TxtWebsite.Text) <> "" Then
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportURL", TxtWebsite.Text)
                Else
                    If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportURL", Nothing) <> "" Then
                        rk = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", True)
                        rk.DeleteValue("SupportURL", False)
                        rk.Close()
                    End If
                End If


                If Trim(TxtTime.Text) <> "" Then
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportHours", TxtTime.Text)
                Else
                    If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportHours", Nothing) <> "" Then
                        rk = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", True)
                        rk.DeleteValue("SupportHours", False)
                        rk.Close()
                    End If
                End If


                If Trim(TxtPhone.Text) <> "" Then
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportPhone", TxtPhone.Text)
                Else
                    If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportPhone", Nothing) <> "" Then
                        rk = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", True)
                        rk.DeleteValue("SupportPhone", False)
                        rk.Close()
                    End If
                End If
            Else
                If TxtWebsite.Enabled = True Then
                    Call SaveOEMXP(System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMINFO.ini")

                End If
                ' Clears the read-only, hidden and system attributes so the overwrite or delete
                ' below is not refused. Shell waits for attrib to finish.
                Shell("Attrib -r -h -s " & System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMlogo.bmp", vbHide, True)
                If Trim(TxtLogo.Text) = "" Then
                    If File.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMlogo.bmp") Then
                        File.Delete(System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMlogo.bmp")
                    End If

                Else
                    File.Copy(Trim(TxtLogo.Text), System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMlogo.bmp", True)
                End If

            End If
            SaveOEMInfo = True
        Catch ex As Exception
            SaveOEMInfo = False
            MessageBox.Show("Error: " & ex.Message, "Winguggle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Public Function SaveUserInfo() As Boolean
        Try
            ' A blank owner or organisation leaves the stored value untouched, so these are never
            ' cleared.
            If Trim(TxtOwner.Text) <> "" Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "RegisteredOwner", TxtOwner.Text)
            End If

            If Trim(TxtOrg.Text) <> "" Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "RegisteredOrganization", TxtOrg.Text)
            End If

            SaveUserInfo = True
        Catch ex As Exception
            SaveUserInfo = False
            MessageBox.Show("Error: " & ex.Message, "Winbubble", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub BtnAddOem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAddOem.Click
        ' Places the picture browser 169 pixels below and 34 pixels left of this form's top-left
        ' corner, owned by this form.
        frmBrowser.Top = Me.Top + 169
        frmBrowser.Left = Me.Left - 34
        frmBrowser.Show(Me)
    End Sub

    Private Sub BtnOEM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOEM.Click
        Try
            ' Systems that pass the version test open the System page, and all others open
            ' sysdm.cpl.
            If InStr(LCase(Label17.Text), "vista") > 0 Or InStr(LCase(Label17.Text), "windows 7") > 0 Or InStr(LCase(Label17.Text), "8") > 0 Or InStr(LCase(Label17.Text), "10") > 0 Then
                Shell("control system", vbNormalFocus)
            Else
                Shell("Control sysdm.cpl", vbNormalFocus)
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "WinBubble", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub BtnWinver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnWinver.Click
        Try
            Shell(System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\winver.exe", vbNormalFocus)
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "WinBubble", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub BtnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnApply.Click
        ' Clears the same attributes on both files before saving. It waits for the second, as
        ' SaveOEMXP writes that file at once; SaveOEMInfo waits for its own attrib on the logo.
        Shell("Attrib -r -h -s " & System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMlogo.bmp", vbHide)
        Shell("Attrib -r -h -s " & System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMinfo.ini", vbHide, True)
        Application.DoEvents()
        Try
            ' The backup is offered only when Label17 text contains "xp" and OEMinfo_orig.ini does
            ' not exist yet, so the question is asked once.
            If InStr(LCase(Label17.Text), "xp") > 0 Then
                ' This runs before SaveOEMInfo, so the backup holds the settings that Apply replaces.
                If Not File.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMinfo_orig.ini") Then
                    If MessageBox.Show("WinGuggle detected that there is no Back-up of the OEM Information. Do you want to Back-up the current settings?", "OEM Information", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        If File.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMlogo.bmp") Then
                            ' An existing OEMlogo_orig.bmp is kept as it is.
                            If Not File.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMlogo_orig.bmp") Then
                                File.Copy(System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMlogo.bmp", System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMlogo_orig.bmp", True)
                            End If
                        End If
                        If File.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMinfo.ini") Then
                            File.Copy(System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMinfo.ini", System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMinfo_orig.ini", True)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "WinGuggle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Call SaveOEMInfo()
        Call SaveUserInfo()
        Call InitialTxtState()


        MessageBox.Show("Saved!", "WinGuggle", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub BtnCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCopy2.Click
        Try
            My.Computer.Clipboard.SetText(TxtKey2.Text)
            MessageBox.Show("Copied to Clipboard! Press Ctrl+V to Paste", "WinGuggle", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "WinGuggle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub BtnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBackup.Click
        SaveOEMorig(AppDomain.CurrentDomain.BaseDirectory & "oem.ini", TxtLogo.Text, TxtManufacturer.Text, TxtModel.Text, TxtWebsite.Text, TxtTime.Text, TxtPhone.Text, "1")
        MessageBox.Show("The OEM Information is backed up.", "WinGuggle", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub BtnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReset.Click
        Try
            OpenOEMBackup(AppDomain.CurrentDomain.BaseDirectory & "oem.ini")
            Call SaveOEMInfo()
            Call InitialTxtState()
            BtnAddOem.Text = If(ReadOEMInfo(), "Change", "Add")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "WinGuggle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub BtnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemove.Click
        Try
            If MessageBox.Show("Do you want to remove the OEM Information? Click NO to Cancel.", "WinGuggle", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                TxtLogo.Text = ""
                TxtManufacturer.Text = ""
                TxtModel.Text = ""
                TxtWebsite.Text = ""
                TxtTime.Text = ""
                TxtPhone.Text = ""
                Call SaveOEMInfo()
                PictOEMlogo.ImageLocation = AppDomain.CurrentDomain.BaseDirectory & "icons\nooemlogo.png"
                BtnAddOem.Text = "Add"
                Call InitialTxtState()
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "WinGuggle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub BtnSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSupport.Click
        Try
            Shell("notepad " & System.Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMINFO.ini", vbNormalFocus)
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "WinBubble", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
