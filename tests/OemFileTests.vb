Imports System.IO

<Collection("Program")>
Public Class OemFileTests
    Inherits ProgramTest

    Public Sub New(ByVal program As StartedProgram)
        MyBase.New(program)
    End Sub

    Private Function Fields() As String()
        Return Read(Function() {Main.TxtManufacturer.Text, Main.TxtModel.Text, Main.TxtWebsite.Text, Main.TxtTime.Text, Main.TxtPhone.Text})
    End Function

    Private Sub SetFields(ByVal ParamArray values() As String)
        Run(Sub()
                Main.TxtManufacturer.Text = values(0)
                Main.TxtModel.Text = values(1)
                Main.TxtWebsite.Text = values(2)
                Main.TxtTime.Text = values(3)
                Main.TxtPhone.Text = values(4)
            End Sub)
    End Sub

    <Fact>
    Public Sub OemInfoIniWrittenBySaveOEMXPIsReadBackByOpenOEMXP()
        Dim ini As String = Path.GetTempFileName()
        Dim saved() As String = {"Maker", "Model 9", "http://help.example", "9-5", "555-0199"}
        SetFields(saved)
        Run(Sub() Main.SaveOEMXP(ini))
        SetFields("", "", "", "", "")

        Run(Sub() Main.OpenOEMXP(ini))
        Assert.Equal(saved, Fields())
        Assert.True(Read(Function() Main.TxtWebsite.Enabled))
        Assert.False(Read(Function() Main.BtnSupport.Visible))
        File.Delete(ini)
    End Sub

    <Fact>
    Public Sub MoreSupportLinesThanTheFormHoldsLockTheSupportFields()
        Dim ini As String = Path.GetTempFileName()
        File.WriteAllLines(ini, {"[General]", "Manufacturer=Maker", "Model=M", "", "[Support Information]",
                                 "Line1=a", "Line2=b", "Line3=c", "Line4=d", "Line5=e"})
        Run(Sub() Main.TabControl1.SelectedTab = Main.TabPage2)
        Run(Sub() Main.OpenOEMXP(ini))
        Assert.False(Read(Function() Main.TxtWebsite.Enabled Or Main.TxtTime.Enabled Or Main.TxtPhone.Enabled))
        Assert.True(Read(Function() Main.BtnSupport.Visible))
        Dim seen As New List(Of String)
        WhenShown(Click("OK", seen))
        Run(Sub() Main.BtnSupport.PerformClick())
        Assert.Empty(seen)
        Forget()

        ' A file that fits unlocks them again: the line count starts over for each file.
        File.WriteAllLines(ini, {"[General]", "Manufacturer=Maker"})
        Run(Sub() Main.OpenOEMXP(ini))
        Assert.True(Read(Function() Main.TxtWebsite.Enabled And Not Main.BtnSupport.Visible))
        File.Delete(ini)
    End Sub

    <Fact>
    Public Sub BackupWrittenBySaveOEMorigIsReadBackByOpenOEMBackup()
        Dim backup As String = Path.GetTempFileName()
        Run(Sub() Main.SaveOEMorig(backup, "/logo.bmp", "Maker", "Model 9", "http://help.example", "9-5", "555-0199", "1"))
        SetFields("", "", "", "", "")
        Run(Sub() Main.TxtKey.Tag = Nothing)

        Run(Sub() Main.OpenOEMBackup(backup))
        Assert.Equal("/logo.bmp", Read(Function() Main.TxtLogo.Text))
        Assert.Equal({"Maker", "Model 9", "http://help.example", "9-5", "555-0199"}, Fields())
        Assert.Equal("1", Read(Function() Main.TxtKey.Tag))
        File.Delete(backup)
    End Sub
End Class
