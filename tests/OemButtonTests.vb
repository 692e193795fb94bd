Imports System.IO
Imports Microsoft.Win32

<Collection("Program")>
Public Class OemButtonTests
    Inherits ProgramTest

    Public Sub New(ByVal program As StartedProgram)
        MyBase.New(program)
        Run(Sub() Main.TabControl1.SelectedTab = Main.TabPage2)
    End Sub

    <Fact>
    Public Sub CopyPutsTheOfficeKeyOnTheClipboard()
        Dim seen As New List(Of String)
        WhenShown(Click("OK", seen))
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabPage1
                Main.BtnCopy2.PerformClick()
            End Sub)
        Assert.Equal({"WinGuggle"}, seen)
        Assert.Equal(OfficeKey, Read(Function() Clipboard.GetText()))
    End Sub

    <Fact>
    Public Sub OemAndWinverStartTheirProgramsWithNoErrorBox()
        Dim seen As New List(Of String)
        WhenShown(Click("OK", seen))
        Run(Sub() Main.BtnOEM.PerformClick())
        Run(Sub() Main.BtnWinver.PerformClick())
        Assert.Empty(seen)
    End Sub

    <Fact>
    Public Sub ResetAfterRemoveBringsBackWhatBackupSavedAndItsLogo()
        Dim logo As String = TempLogo()
        Run(Sub()
                Main.TxtLogo.Text = logo
                Main.TxtManufacturer.Text = "Backed Up Maker"
                Main.TxtPhone.Text = "555-0111"
            End Sub)
        WhenShown(Click("OK"), Click("Yes"))
        Run(Sub() Main.BtnBackup.PerformClick())
        Run(Sub() Main.BtnRemove.PerformClick())
        Assert.Equal("Add", Read(Function() Main.BtnAddOem.Text))

        Run(Sub() Main.BtnReset.PerformClick())
        Assert.Equal(logo, Registry.GetValue(OemKey, "logo", Nothing))
        Assert.Equal("Backed Up Maker", Registry.GetValue(OemKey, "Manufacturer", Nothing))
        Assert.Equal("555-0111", Registry.GetValue(OemKey, "SupportPhone", Nothing))
        Assert.Equal("Backed Up Maker", Read(Function() Main.TxtManufacturer.Text))
        Assert.Equal("Change", Read(Function() Main.BtnAddOem.Text))
        Assert.Equal(logo, Read(Function() Main.PictOEMlogo.ImageLocation))
        ResetMachine()
        Run(Sub() Main.ReadOEMInfo())
        File.Delete(logo)
    End Sub

    <Fact>
    Public Sub RemoveDeletesTheOemInformationOnlyWhenTheUserSaysYes()
        Run(Sub() Main.ReadOEMInfo())
        WhenShown(Click("No"))
        Run(Sub() Main.BtnRemove.PerformClick())
        Assert.Equal("Sample Computers", Registry.GetValue(OemKey, "Manufacturer", Nothing))
        Assert.Equal("Sample Computers", Read(Function() Main.TxtManufacturer.Text))

        WhenShown(Click("Yes"))
        Run(Sub() Main.BtnRemove.PerformClick())
        Assert.Empty(Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation").GetValueNames())
        Assert.Equal("", Read(Function() Main.TxtManufacturer.Text))
        Assert.Equal("Add", Read(Function() Main.BtnAddOem.Text))
        ResetMachine()
        Run(Sub() Main.ReadOEMInfo())
    End Sub

    <Fact>
    Public Sub ApplyOnOlderWindowsBacksUpTheOldLogoThenWritesOemInfoIniAndTheNewOne()
        Dim logo As String = TempLogo()
        File.WriteAllBytes("/OEMlogo.bmp", {1, 2, 3})
        Dim productName As String = Read(Function() Main.Label17.Text)
        Run(Sub()
                Main.Label17.Text = "Microsoft Windows XP"
                Main.TxtLogo.Text = logo
                Main.TxtManufacturer.Text = "XP Maker"
                Main.TxtWebsite.Text = "http://xp.example"
                Main.BtnApply.Enabled = True
            End Sub)
        Dim seen As New List(Of String)
        WhenShown(Click("Yes", seen), Click("OK", seen))
        Try
            Run(Sub() Main.BtnApply.PerformClick())
            Assert.Equal({"OEM Information", "WinGuggle"}, seen)
            Dim ini() As String = File.ReadAllLines("/OEMINFO.ini")
            Assert.Equal("Manufacturer=XP Maker", ini(1))
            Assert.Equal("Line1=http://xp.example", ini(5))
            Assert.Equal(File.ReadAllBytes(logo), File.ReadAllBytes("/OEMlogo.bmp"))
            Assert.Equal(New Byte() {1, 2, 3}, File.ReadAllBytes("/OEMlogo_orig.bmp"))
        Finally
            Run(Sub() Main.Label17.Text = productName)
            File.Delete("/OEMINFO.ini")
            File.Delete("/OEMlogo.bmp")
            File.Delete("/OEMlogo_orig.bmp")
            File.Delete(logo)
            Run(Sub() Main.ReadOEMInfo())
        End Try
    End Sub
End Class
