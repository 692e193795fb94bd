Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private SysRefresh As Boolean

    Public Sub SaveOEMorig(ByVal Sfilename As String, ByVal OEMLOGO As String, ByVal OEMMANUFACTURER As String, ByVal COMPMODEL As String, ByVal OEMWEBSITE As String, ByVal OEMTIME As String, ByVal OEMPHONE As String, ByVal OEMLOGOB As String)
        Dim filename As String
        filename = Sfilename
        Try
            ' FileMode.Create truncates an existing file on open, so old contents are lost even if
            ' a later write fails.
            Dim fs As FileStream = New FileStream(filename, FileMode.Create, FileAccess.ReadWrite)
            Dim fsw As StreamWriter = New StreamWriter(fs)
            ' Positional layout: header, six values one per line, then "1". A value containing a
            ' line break shifts every later line.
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
            ' The caller is never told the save failed.
            MessageBox.Show("Error: " & ex.Message, "WinGuggle", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ProcessExited(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Text = "WinGuggle 2.5"
        SysRefresh = True
        MessageBox.Show("Thank you for waiting...", "Finish", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The modal message box keeps the tool list locked until the user dismisses it.
        ListViewUtil.Enabled = True
    End Sub

End Class
