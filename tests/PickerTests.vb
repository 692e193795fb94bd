Imports System.IO

<Collection("Program")>
Public Class PickerTests
    Inherits ProgramTest

    Public Sub New(ByVal program As StartedProgram)
        MyBase.New(program)
    End Sub

    <Fact>
    Public Sub PickerPagesByFiveThenShowsAFolderOfFewerAndSelectsTheClickedLogo()
        Dim pictures As String = Path.Combine(Path.GetTempPath(), "winguggle-pictures")
        Dim few As String = Path.Combine(Path.GetTempPath(), "winguggle-few-pictures")
        Directory.CreateDirectory(pictures)
        Directory.CreateDirectory(few)
        For i As Integer = 1 To 6
            Using picture As New Bitmap(4, 4)
                picture.Save(Path.Combine(pictures, "logo" & i & ".bmp"), Imaging.ImageFormat.Bmp)
                If i <= 2 Then picture.Save(Path.Combine(few, "logo" & i & ".bmp"), Imaging.ImageFormat.Bmp)
            End Using
        Next
        File.WriteAllText(Path.Combine(few, "notes.bmp"), "not a bitmap")
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabPage2
                Main.BtnAddOem.Text = "Add"
                Main.BtnAddOem.PerformClick()
            End Sub)
        Dim picker As WinGuggle.frmBrowser = Read(Function() Global.WinGuggle.My.MyProject.Forms.frmBrowser)

        ' "change the path": the folder dialog is answered OK with the folder already chosen.
        Dim changePath = Sub(folder As String)
                             Run(Sub()
                                     picker.fBrowse.SelectedPath = folder
                                     Raise(picker.LinkLabel1, "LinkClicked", New LinkLabelLinkClickedEventArgs(picker.LinkLabel1.Links(0)))
                                 End Sub)
                         End Sub
        WhenShown(Click("OK"))
        changePath(pictures)
        Assert.Equal(0, Read(Function() picker.pctlogon.Tag))
        Assert.Equal(4, Read(Function() picker.pctlogon5.Tag))

        Run(Sub() picker.btnRight.PerformClick())
        Assert.Equal(5, Read(Function() picker.pctlogon.Tag))
        Run(Sub() picker.BtnLeft.PerformClick())
        Assert.Equal(0, Read(Function() picker.pctlogon.Tag))

        ' Two bitmaps and a file that is none: the error is shown, the last three boxes are empty,
        ' and a click on one of them chooses nothing.
        Dim seen As New List(Of String)
        WhenShown(Click("OK"), Click("OK", seen))
        changePath(few)
        Assert.Equal({"WinBubble"}, seen)
        Assert.True(Read(Function() picker.pctlogon3.Image Is Nothing And picker.pctlogon5.Image Is Nothing))
        Dim chosenBefore As Object = Read(Function() Main.PictOEMlogo.Tag)
        Run(Sub() Raise(picker.pctlogon4, "Click"))
        Assert.Equal(chosenBefore, Read(Function() Main.PictOEMlogo.Tag))

        Run(Sub()
                Raise(picker.pctlogon2, "Click")
                picker.BtnSet.PerformClick()
            End Sub)
        Dim chosen As String = Read(Function() CStr(picker.pctlogon2.Image.Tag))
        Assert.StartsWith(few, chosen)
        Assert.Equal(chosen, Read(Function() Main.TxtLogo.Text))
        Assert.True(Read(Function() Main.BtnApply.Enabled))
        Assert.Equal("Change", Read(Function() Main.BtnAddOem.Text))
        Assert.False(Read(Function() picker.Visible))

        Run(Sub()
                picker.Close()
                Main.ReadOEMInfo()
                Main.InitialTxtState()
            End Sub)
    End Sub
End Class
