Imports System.IO

<Collection("Program")>
Public Class SystemInformationTests
    Inherits ProgramTest

    Public Sub New(ByVal program As StartedProgram)
        MyBase.New(program)
    End Sub

    <Fact>
    Public Sub RefreshWritesBothReportsAndEndsInProcessExited()
        File.Delete(Folder & "sys.po")
        File.Delete(Folder & "dx.xml")
        Dim seen As New List(Of String)
        WhenShown(Click("OK", seen))
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabPage4
                Raise(Main.PictureRefresh, "Click")
                Assert.False(Main.ListViewUtil.Enabled)
                Assert.Contains("wait", Main.Text)
            End Sub)

        WaitUntil(Function() Main.ListViewUtil.Enabled)
        Assert.Equal({"Finish"}, seen)
        Assert.Equal("WinGuggle 2.5", Read(Function() Main.Text))
        Assert.Contains("<Category name=""System Summary"">", File.ReadAllText(Folder & "sys.po"))
        Assert.Contains("<LogicalDisk>", File.ReadAllText(Folder & "dx.xml"))
    End Sub

    <Fact>
    Public Sub DoubleClickOpensTheCategoryFromTheReports()
        File.WriteAllText(Folder & "sys.po", "<MsInfo><Category name=""System Summary""><Category name=""Components"">" &
            "<Category name=""Network""><Category name=""Adapter"">" &
            "<Data><Item><![CDATA[Name]]></Item><Value><![CDATA[eth7]]></Value></Data>" &
            "</Category></Category></Category></Category></MsInfo>")
        File.WriteAllText(Folder & "dx.xml", "<DxDiag><LogicalDisks><LogicalDisk><DriveLetter>/data</DriveLetter></LogicalDisk></LogicalDisks></DxDiag>")
        Assert.Equal({"Name=eth7"}, OpenCategory("Network Adapter"))
    End Sub

    <Fact>
    Public Sub AudioOpensWithItsSoundSectionsEmptyWhenThereIsNoDxDiagReport()
        File.WriteAllText(Folder & "sys.po", "<MsInfo/>")
        File.Delete(Folder & "dx.xml")
        Assert.Equal({"=", "SOUND DEVICES=", "=", "SOUND CAPTURE DEVICES="}, OpenCategory("Audio-Sound Device"))
    End Sub

    ''' <summary>Double-clicks the category and hands back the rows of the frmSummary it opens.</summary>
    Private Function OpenCategory(ByVal category As String) As List(Of String)
        Dim rows As New List(Of String)
        WhenShown(Function(dialog As Form)
                      If Not TypeOf dialog Is WinGuggle.frmSummary Then Return False
                      For Each row As ListViewItem In CType(dialog, WinGuggle.frmSummary).ListViewSummary.Items
                          rows.Add(row.Text & "=" & If(row.SubItems.Count > 1, row.SubItems(1).Text, ""))
                      Next
                      dialog.Close()
                      Return True
                  End Function)
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabPage4
                Main.ListViewUtil.SelectedItems.Clear()
                Main.ListViewUtil.FindItemWithText(category).Selected = True
                Raise(Main.ListViewUtil, "DoubleClick")
            End Sub)
        Return rows
    End Function
End Class
