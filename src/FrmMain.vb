' Saves a fixed set of OEM text fields to a line-per-value file and loads them back into the
' form's text boxes. It also collects system reports by running dxdiag and then msinfo32, writing
' both into the executable's folder, and opens a per-category summary dialog from the list.
' ListViewUtil.Enabled doubles as a busy flag: it is turned off when collection starts and turned
' back on by ProcessExited or by the error path. SysRefresh records that a collection has
' finished, so the tab handler starts one automatically only once.
Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True only in ProcessExited and never reset here, so later tab visits skip the
    ''' automatic collection. The REFRESH item and the picture still start a new one.
    ''' </summary>
    Private SysRefresh As Boolean
    Private ConnectionStateString As String

    Public Sub SaveOEMorig(ByVal Sfilename As String, ByVal OEMLOGO As String, ByVal OEMMANUFACTURER As String, ByVal COMPMODEL As String, ByVal OEMWEBSITE As String, ByVal OEMTIME As String, ByVal OEMPHONE As String, ByVal OEMLOGOB As String)
        Try
            Dim fs As FileStream = New FileStream(Sfilename, FileMode.Create, FileAccess.ReadWrite)
            Dim fsw As StreamWriter = New StreamWriter(fs)
            fsw.WriteLine("[OEM INFORMATION]")
            fsw.WriteLine(OEMLOGO)
            fsw.WriteLine(OEMMANUFACTURER)
            fsw.WriteLine(COMPMODEL)
            fsw.WriteLine(OEMWEBSITE)
            fsw.WriteLine(OEMTIME)
            fsw.WriteLine(OEMPHONE)
            fsw.WriteLine("1")
            fsw.Flush()
            fs.Seek(0, SeekOrigin.Begin)
            fsw.Close()
            fs.Close()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "WinGuggle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub OpenOEMBackup(ByVal Sfilename As String)
        Try
            If File.Exists(Sfilename) Then
                ' Reads back the layout that SaveOEMorig writes.
                Dim Lines() As String = File.ReadAllLines(Sfilename)
                ' A file with fewer than eight lines throws at the first missing index, which the
                ' Catch reports. Boxes filled before that point keep their new values.
                TxtLogo.Text = Lines(1)
                TxtManufacturer.Text = Lines(2)
                TxtModel.Text = Lines(3)
                TxtWebsite.Text = Lines(4)
                TxtTime.Text = Lines(5)
                TxtPhone.Text = Lines(6)
                ' The eighth line goes into the Tag, not into visible text.
                TxtKey.Tag = Lines(7)
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "WinGuggle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the form's thread because SynchronizingObject is set to the form, so touching
    ''' controls here is allowed.
    ''' </summary>
    Private Sub ProcessExited(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Text = "WinGuggle 2.5"
        SysRefresh = True
        MessageBox.Show("Thank you for waiting...", "Finish", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ListViewUtil.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes dx.xml and then sys.po beside the executable; ProcessExited runs on this form's
    ''' thread when the second report is done.
    ''' </summary>
    Private Sub PictureRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureRefresh.Click
        Try
            Me.Text = "WinGuggle 2.5 - Please wait while the system information is collected..."
            ListViewUtil.Enabled = False
            ' The path is quoted so a base directory containing spaces reaches dxdiag as a single
            ' argument.
            Dim DxDiag As Process = Process.Start("dxdiag", "/x """ & AppDomain.CurrentDomain.BaseDirectory & "dx.xml""")
            ' Polling every 100 ms with DoEvents keeps the form responsive, and msinfo32 is not
            ' started until dx.xml has been written.
            Do Until DxDiag.WaitForExit(100)
                Application.DoEvents()
            Loop
            Dim MsInfo As New Process
            MsInfo.StartInfo = New ProcessStartInfo("msinfo32", "/nfo """ & AppDomain.CurrentDomain.BaseDirectory & "sys.po""")
            ' Exited is raised only when this is True.
            MsInfo.EnableRaisingEvents = True
            MsInfo.SynchronizingObject = Me
            AddHandler MsInfo.Exited, AddressOf ProcessExited
            MsInfo.Start()
        Catch ex As Exception
            ' The error path undoes the busy state itself, because ProcessExited will not run.
            Me.Text = "WinGuggle 2.5"
            ListViewUtil.Enabled = True
            MessageBox.Show("Error: " & ex.Message, "WinGuggle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ListViewUtil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewUtil.Click
        ' A single click on the REFRESH item reruns the full collection.
        If ListViewUtil.SelectedItems.Count > 0 AndAlso ListViewUtil.SelectedItems(0).Text = "REFRESH" Then
            PictureRefresh_Click(sender, e)
        End If
    End Sub

    Private Sub ListViewUtil_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewUtil.DoubleClick
        Try
            If ListViewUtil.SelectedItems.Count = 0 Then Exit Sub
            Dim Summary As New frmSummary
            ' The Tag picks the category that frmSummary reads from sys.po and dx.xml.
            Select Case ListViewUtil.SelectedItems(0).Text
                Case "System Information" : Summary.Tag = "1"
                Case "Audio-Sound Device" : Summary.Tag = "5"
                Case "Video-Display" : Summary.Tag = "3"
                Case "Logical Drives" : Summary.Tag = "21"
                Case "CD-ROM" : Summary.Tag = "4"
                Case "Winsock" : Summary.Tag = "12"
                Case "Storage Drives" : Summary.Tag = "13"
                Case "Storage Disk" : Summary.Tag = "14"
                Case "Keyboard" : Summary.Tag = "8"
                Case "Mouse" : Summary.Tag = "9"
                Case "Network Adapter" : Summary.Tag = "10"
                Case "Network Protocol" : Summary.Tag = "11"
                ' Any other item text, including REFRESH, closes nothing and opens no dialog.
                Case Else : Exit Sub
            End Select
            Summary.ShowDialog(Me)
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "WinGuggle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        ' The first visit to the system information tab in a run collects the reports.
        If TabControl1.SelectedTab Is TabPage4 And ListViewUtil.Enabled And Not SysRefresh Then
            PictureRefresh_Click(sender, e)
        End If
    End Sub

End Class
