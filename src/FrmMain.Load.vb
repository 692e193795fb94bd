' Sets up the main form when it loads. Toolbar pictures and a list of hardware categories get
' icons taken from system files, chosen by matching the Windows product name read from the
' registry. Unless a registry flag or TxtKey's Tag of "1" is present, the user must accept a
' license prompt, and the original OEM values are then backed up. Product keys for Windows and for
' the first Office or Works version found are then shown, and the colours are set from the product
' name and the current theme. IsConnectionAvailable gates every browser launch, and
' GetIconFromFile keeps list items matched to their image list indexes.
Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every version test below reads Label17.Text, so the product name has to be loaded into it
    ''' before the icon branches run, and the " - 64 Bit Edition" suffix added to it must not break
    ''' the later matches.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception not caught further in ends up in the final Catch, which shows a message
        ' box; the form still opens, but every step after the failing line is skipped.
        Try
            ' A zero handle means no icon was found, so the picture keeps whatever image it
            ' already had; conversion errors are swallowed for the same reason.
            Dim hIcon As IntPtr = ExtractIcon(IntPtr.Zero, "%windir%\System32\shell32.dll", 238)
            If hIcon.ToInt32 <> 0 Then
                Try
                    PictureRefresh.Image = System.Drawing.Icon.FromHandle(hIcon).ToBitmap
                Catch ex As Exception
                End Try
            End If
            hIcon = ExtractIcon(IntPtr.Zero, "%windir%\System32\imageres.dll", 23)
            If hIcon.ToInt32 <> 0 Then
                Try
                    PictureSave.Image = System.Drawing.Icon.FromHandle(hIcon).ToBitmap
                Catch ex As Exception
                End Try

            End If
            hIcon = ExtractIcon(IntPtr.Zero, "%windir%\System32\imageres.dll", 174)
            If hIcon.ToInt32 <> 0 Then
                Try
                    PictureOpen.Image = System.Drawing.Icon.FromHandle(hIcon).ToBitmap
                Catch ex As Exception
                End Try

            End If
            ' If ProductName is missing, GetValue returns Nothing and the label text becomes
            ' empty, so no version test matches and the last Else branch runs.
            Label17.Text = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\MICROSOFT\Windows NT\CurrentVersion", "ProductName", Nothing)

            ' Loads the oem.ini file from the program folder before any OEM values are read or
            ' saved further down.
            OpenOEMBackup(AppDomain.CurrentDomain.BaseDirectory & "oem.ini")

            ' Tests run in this order and the first match wins, case-insensitively: "Windows 8.1
            ' Pro" has no "7" or "vista" but contains "8", so it takes the third branch; "Windows
            ' 10 Pro" takes the fourth; a name matching none of them takes the Else branch.
            If InStr(LCase(Label17.Text), "7", CompareMethod.Text) > 0 Then
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\system32\wucltux.dll", 0, "System Information")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\system32\shell32.dll", 168, "Audio-Sound Device")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\system32\mblctr.exe", 9, "Video-Display")
                ' IntPtr.Size reflects the bitness of the process, not of Windows: a 32-bit build
                ' on 64-bit Windows gets the "Logical Drives" item and no suffix.
                If IntPtr.Size = 8 Then
                    Label17.Text = Label17.Text & " - 64 Bit Edition"
                Else
                    If IntPtr.Size = 4 Then GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 8, "Logical Drives")
                End If
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\accessibilitycpl.dll", 4, "Mouse")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 239, "Winsock")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 40, "CD-ROM")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 8, "Storage Drives")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 8, "Storage Disk")

                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\accessibilitycpl.dll", 5, "Keyboard")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 164, "Network Protocol")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\imageres.dll", 68, "Network Adapter")

                ' Each branch adds the same item names in nearly the same order, so code that
                ' finds list items by position sees a consistent layout, apart from "Logical
                ' Drives", which is only added in 32-bit processes.
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\synccenter.dll", 19, "REFRESH")

            ElseIf InStr(LCase(Label17.Text), "vista", CompareMethod.Text) > 0 Then
                ' Vista takes its icons from different files and indexes than the other branches,
                ' but adds the same set of item names.
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\system32\oobefldr.dll", 5, "System Information")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\system32\mblctr.exe", 21, "Audio-Sound Device")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\system32\mblctr.exe", 10, "Video-Display")
                If IntPtr.Size = 8 Then
                    Label17.Text = Label17.Text & " - 64Bit Edition"
                Else
                    If IntPtr.Size = 4 Then GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 8, "Logical Drives")
                End If

                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\themecpl.dll", 6, "Mouse")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\inetcpl.cpl", 1, "Winsock")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\imageres.dll", 24, "CD-ROM")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 8, "Storage Drives")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 8, "Storage Disk")

                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\accessibilitycpl.dll", 5, "Keyboard")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 164, "Network Protocol")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\imageres.dll", 68, "Network Adapter")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\synccenter.dll", 9, "REFRESH")

            ElseIf InStr(LCase(Label17.Text), "8", CompareMethod.Text) > 0 Then
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\system32\shell32.dll", 15, "System Information")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\system32\shell32.dll", 168, "Audio-Sound Device")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\system32\mblctr.exe", 9, "Video-Display")
                If IntPtr.Size = 8 Then
                    Label17.Text = Label17.Text & " - 64 Bit Edition"
                Else
                    If IntPtr.Size = 4 Then GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 8, "Logical Drives")
                End If
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\accessibilitycpl.dll", 4, "Mouse")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 239, "Winsock")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 40, "CD-ROM")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 8, "Storage Drives")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 8, "Storage Disk")

                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\accessibilitycpl.dll", 5, "Keyboard")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 164, "Network Protocol")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\imageres.dll", 68, "Network Adapter")

                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\synccenter.dll", 19, "REFRESH")
            ElseIf InStr(LCase(Label17.Text), "10", CompareMethod.Text) > 0 Then
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\system32\shell32.dll", 15, "System Information")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\system32\shell32.dll", 168, "Audio-Sound Device")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\system32\mblctr.exe", 9, "Video-Display")
                If IntPtr.Size = 8 Then
                    Label17.Text = Label17.Text & " - 64 Bit Edition"
                Else
                    If IntPtr.Size = 4 Then GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 8, "Logical Drives")
                End If
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\accessibilitycpl.dll", 4, "Mouse")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 239, "Winsock")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 40, "CD-ROM")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 8, "Storage Drives")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 8, "Storage Disk")

                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\accessibilitycpl.dll", 5, "Keyboard")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 164, "Network Protocol")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\imageres.dll", 68, "Network Adapter")

                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\synccenter.dll", 19, "REFRESH")
            Else
                ' The fallback branch uses only shell32.dll and main.cpl and never adds "Logical
                ' Drives" or the 64-bit suffix.
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\system32\shell32.dll", 15, "System Information")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\system32\shell32.dll", 168, "Audio-Sound Device")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\system32\shell32.dll", 115, "Video-Display")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\main.cpl", 0, "Mouse")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 20, "Winsock")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 11, "CD-ROM")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 8, "Storage Drives")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 8, "Storage Disk")

                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\main.cpl", 7, "Keyboard")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 164, "Network Protocol")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 148, "Network Adapter")
                GetIconFromFile(ImageIcon, ListViewUtil, "%windir%\System32\shell32.dll", 146, "REFRESH")

                ' Replaces the refresh picture set at the top with the same icon that is used for
                ' the REFRESH list item in this branch.
                hIcon = ExtractIcon(IntPtr.Zero, "%windir%\System32\shell32.dll", 146)
                If hIcon.ToInt32 <> 0 Then
                    Try
                        PictureRefresh.Image = System.Drawing.Icon.FromHandle(hIcon).ToBitmap
                    Catch ex As Exception
                    End Try
                End If
            End If
            ' Or does not short-circuit, so the registry is read even when the Tag is "1"; a
            ' missing value compares as unequal to 1, which sends the user to the license prompt.
            If TxtKey.Tag = "1" Or My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\TorsaNix\WinGuggles", "LicenseAgreement3", Nothing) = 1 Then
                ' The button caption tells whether OEM information already exists; when none is
                ' found, a placeholder logo from the icons folder is shown if that file exists.
                If ReadOEMInfo() Then
                    BtnAddOem.Text = "Change"
                Else
                    BtnAddOem.Text = "Add"
                    If File.Exists(AppDomain.CurrentDomain.BaseDirectory & "icons\nooemlogo.png") Then
                        PictOEMlogo.ImageLocation = AppDomain.CurrentDomain.BaseDirectory & "icons\nooemlogo.png"
                    End If

                End If

                If ReadUserInfo() Then
                End If


                ' Apply starts disabled so that nothing is written until an edit enables it;
                ' InitialTxtState runs after the OEM and user fields have been filled.
                BtnApply.Enabled = False
                InitialTxtState()
            Else

                ' Answering No ends the whole process with End after an optional browser launch;
                ' but if that launch throws, the Sub simply returns, the form stays open, and the
                ' rest of the setup does not run.
                If MessageBox.Show("Software License Agreement" & vbCrLf & vbCrLf & "BY DOWNLOADING OR USING ANY SOFTWARE / DOCUMENTATIONS / BLOGS / ARTICLES FROM TORSANIX.BLOGSPOT.COM AND OTHER AFFILIATE WEBSITES. " & vbCrLf & vbCrLf & "YOU ACKNOWLEDGE THAT YOU HAVE READ THE LICENSE AGREEMENT INCLUDED IN THE ZIP FILE AND YOU AGREE TO BE BOUND BY ITS TERMS. " & vbCrLf & vbCrLf & "IF YOU AGREE TO THE TERMS AND CONDITIONS, CLICK Yes. ", "DISCLAIMER", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.No Then
                    If IsConnectionAvailable() Then
                        Try
                            Process.Start("http://torsanix.org")
                        Catch ex As Exception
                            Exit Sub
                        End Try
                    End If
                    End
                End If

                If ReadOEMInfo() Then
                    BtnAddOem.Text = "Change"
                Else
                    BtnAddOem.Text = "Add"
                    If File.Exists(AppDomain.CurrentDomain.BaseDirectory & "icons\nooemlogo.png") Then
                        PictOEMlogo.ImageLocation = AppDomain.CurrentDomain.BaseDirectory & "icons\nooemlogo.png"
                    End If

                End If

                If ReadUserInfo() Then

                End If


                BtnApply.Enabled = False

                InitialTxtState()

                ' If this browser launch throws, the Sub returns at once, so the OEM backup and
                ' the license flag below are not written and the prompt appears again on the next
                ' run.
                If IsConnectionAvailable() Then
                    Try
                        Process.Start("http://torsanix.org")
                    Catch ex As Exception
                        Exit Sub
                    End Try

                End If


                ' Only these product names store OEM backups in oem.ini; every other name takes
                ' the Else path, which copies files in the system folder instead.
                If (InStr(LCase(Label17.Text), "vista", CompareMethod.Text) > 0 Or InStr(LCase(Label17.Text), "windows 7", CompareMethod.Text) > 0 Or InStr(LCase(Label17.Text), "8", CompareMethod.Text) > 0 Or InStr(LCase(Label17.Text), "10", CompareMethod.Text) > 0) = True Then
                    Dim ManSet As String = ""
                    Dim ModSet As String = ""
                    Dim LogoSet As String = ""
                    Dim AddressSet As String = ""
                    Dim phoneSet As String = ""
                    Dim HourSet As String = ""
                    Dim LogoSetW7 As String = ""

                    ' Values not present in the registry come back as Nothing and are passed
                    ' through as such to SaveOEMorig.
                    LogoSet = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "logo_orig", Nothing)
                    ManSet = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "Manufacturer_orig", Nothing)
                    ModSet = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "Model_orig", Nothing)
                    AddressSet = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportURL_orig", Nothing)
                    HourSet = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportHours_orig", Nothing)
                    phoneSet = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportPhone_orig", Nothing)
                    LogoSetW7 = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winsat\WindowsExperienceIndexOemInfo", "Logo_orig", Nothing)

                    ' This reads the same registry values again only to test for presence: when at
                    ' least one *_orig value exists, the saved originals are backed up; otherwise
                    ' the current text box contents are saved as the originals.
                    If ((My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "logo_orig", Nothing) IsNot Nothing) Or (My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "Manufacturer_orig", Nothing) IsNot Nothing) Or (My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "Model_orig", Nothing) IsNot Nothing) Or (My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportURL_orig", Nothing) IsNot Nothing) Or (My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportHours_orig", Nothing) IsNot Nothing) Or (My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation", "SupportPhone_orig", Nothing) IsNot Nothing) Or (My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winsat\WindowsExperienceIndexOemInfo", "Logo_orig", Nothing) IsNot Nothing)) Then
                        SaveOEMorig(AppDomain.CurrentDomain.BaseDirectory & "oem.ini", LogoSet, ManSet, ModSet, AddressSet, HourSet, phoneSet, "1")
                    Else
                        SaveOEMorig(AppDomain.CurrentDomain.BaseDirectory & "oem.ini", TxtLogo.Text, TxtManufacturer.Text, TxtModel.Text, TxtWebsite.Text, TxtTime.Text, TxtPhone.Text, "1")
                    End If

                Else
                    ' Systems that are not matched as Vista or later use three free-text lines in
                    ' place of the named OEM fields.
                    Label6.Text = "Line 1: "
                    Label4.Text = "Line 2: "
                    Label2.Text = "Line 3: "

                    ' The backup is made only when no _orig copy exists yet, so the first original
                    ' survives later runs and is never overwritten by edited files.
                    If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMlogo.bmp") Then
                        If Not File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMlogo_orig.bmp") Then
                            File.Copy(Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMlogo.bmp", Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMlogo_orig.bmp")
                        End If
                    End If
                    If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMinfo.ini") Then
                        If Not File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMinfo_orig.ini") Then
                            File.Copy(Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMinfo.ini", Environment.GetFolderPath(Environment.SpecialFolder.System) & "\OEMinfo_orig.ini")
                        End If
                    End If
                    ' Writing under HKEY_LOCAL_MACHINE can fail without administrator rights; the
                    ' error is swallowed, so the flag stays unset and the license prompt appears
                    ' again on the next run.
                    Try
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\TorsaNix\WinGuggles", "LicenseAgreement3", 1, Microsoft.Win32.RegistryValueKind.DWord)
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\TorsaNix\WinGuggles", "sPath", AppDomain.CurrentDomain.BaseDirectory & "WinGuggle.exe", Microsoft.Win32.RegistryValueKind.String)
                    Catch ex As Exception
                    End Try
                End If
            End If
            ' When the returned key is a string of all B's, a readable notice is shown in its
            ' place.
            TxtKey.Text = GetWindowsCDKey("windows")
            If TxtKey.Text = "BBBBB-BBBBB-BBBBB-BBBBB-BBBBB" Then TxtKey.Text = "Serial Key is not available"
            ' Office versions are tried from newest to oldest and Works last, stopping at the
            ' first non-empty result: if office17 and office16 return "" and office15 returns a
            ' key, that key is shown; if all return "", the box stays empty.
            TxtKey2.Text = GetWindowsCDKey("office17")
            If TxtKey2.Text = "" Then
                TxtKey2.Text = GetWindowsCDKey("office16")
            End If
            If TxtKey2.Text = "" Then
                TxtKey2.Text = GetWindowsCDKey("office15")
            End If
            If TxtKey2.Text = "" Then
                TxtKey2.Text = GetWindowsCDKey("office14")
            End If
            If TxtKey2.Text = "" Then
                TxtKey2.Text = GetWindowsCDKey("office12")
            End If
            If TxtKey2.Text = "" Then
                TxtKey2.Text = GetWindowsCDKey("office11")
            End If
            If TxtKey2.Text = "" Then
                TxtKey2.Text = GetWindowsCDKey("office10")
            End If
            If TxtKey2.Text = "" Then
                TxtKey2.Text = GetWindowsCDKey("works")
            End If

            If IsConnectionAvailable() Then
                Try
                    ' DateDiff gives the days from now until the fixed date literal, so a result
                    ' of zero or less means that date has been reached, and only then is the blog
                    ' page opened.
                    If DateDiff(DateInterval.Day, Now, #10/31/2012#) <= 0 Then
                        Process.Start("http://blog.torsanix.org")
                    End If

                Catch ex As Exception
                    ' A failed launch here returns before the label and colour setup below, so the
                    ' form keeps its designer colours.
                    Exit Sub
                End Try
            End If
            ' Repeats the line relabelling for XP names on every run, not only when the license
            ' branch above ran.
            If InStr(LCase(Label17.Text), "xp", CompareMethod.Text) > 0 Then
                Label6.Text = "Line 1: "
                Label4.Text = "Line 2: "
                Label2.Text = "Line 3: "
            End If
            ' "8" is not among these tests, so Windows 8 names get the white scheme of the Else
            ' branch.
            If InStr(LCase(Label17.Text), "7", CompareMethod.Text) > 0 Or InStr(LCase(Label17.Text), "vista", CompareMethod.Text) > 0 Or InStr(LCase(Label17.Text), "10", CompareMethod.Text) > 0 Then
                BackColor = Color.SteelBlue
                Try
                    Dim sTheme As FrmMain.ThemeInfo
                    sTheme = FrmMain.ThemeInfo.CurrentTheme
                    ' IndexOf must be greater than 0, so "ero" found at the very start of the
                    ' theme text does not count; if reading the theme throws, the tabs fall back
                    ' to flat buttons.
                    If sTheme.ToString.ToLower.IndexOf("ero", 0) > 0 Then
                        TabControl1.Appearance = TabAppearance.Normal
                    End If
                Catch ex As Exception
                    TabControl1.Appearance = TabAppearance.FlatButtons
                    Exit Try
                End Try

            Else
                ' Light scheme for other systems: blue link and beige key boxes stay readable on a
                ' white background.
                BackColor = Color.White

                LinkLabel3.ForeColor = Color.Blue
                LinkLabel3.LinkColor = Color.Blue
                TxtKey.BackColor = Color.Beige
                TxtKey2.BackColor = Color.Beige
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "WinGuggle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False only when the state text ends up as "Not Connected."; an offline flag still
    ''' counts as available.
    ''' </summary>
    Private Function IsConnectionAvailable() As Boolean
        Dim dwFlags As Long
        ' The flags are tested in a fixed order, so a state with both the LAN and the proxy bit
        ' set is reported as "LAN.".
        If InternetGetConnectedState(dwFlags, 0) Then
            If (dwFlags And InetConnState.lan) <> 0 Then
                ConnectionStateString = "LAN."
            ElseIf (dwFlags And InetConnState.modem) <> 0 Then
                ConnectionStateString = "Modem."
            ElseIf (dwFlags And InetConnState.configured) <> 0 Then
                ConnectionStateString = "Configured."
            ElseIf (dwFlags And InetConnState.proxy) <> 0 Then
                ConnectionStateString = "Proxy"
            ElseIf (dwFlags And InetConnState.ras) <> 0 Then
                ConnectionStateString = "RAS."
            ElseIf (dwFlags And InetConnState.offline) <> 0 Then
                ConnectionStateString = "Offline."
            End If
        Else
            ConnectionStateString = "Not Connected."
        End If
        If ConnectionStateString = "Not Connected." Then Return False Else Return True
    End Function

    ''' <summary>
    ''' Adds an item named ItemName to LstView, with icon IconIndex of FileName when one can be
    ''' taken from that file.
    ''' </summary>
    Private Sub GetIconFromFile(ByVal ImgList As ImageList, ByVal LstView As ListView, ByVal FileName As String, ByVal IconIndex As Integer, ByVal ItemName As String)
        ' A zero handle means the file or the index yields no icon; the item is still added,
        ' without an image, so the item count does not depend on which icons exist.
        Dim hIcon As IntPtr = ExtractIcon(IntPtr.Zero, FileName, IconIndex)
        If hIcon.ToInt32 <> 0 Then
            ImgList.Images.Add(System.Drawing.Icon.FromHandle(hIcon).ToBitmap)
            ' Count - 1 is the index of the image just appended, so item and image stay paired
            ' only if ImgList is never changed in any way other than appending, and the index only
            ' shows a picture if LstView uses ImgList.
            LstView.Items.Add(ItemName, ImgList.Images.Count - 1)
        Else
            LstView.Items.Add(ItemName)
        End If
    End Sub


End Class
