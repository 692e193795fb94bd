Imports Microsoft.Win32

<Collection("Program")>
Public Class StartTests
    Inherits ProgramTest

    Public Sub New(ByVal program As StartedProgram)
        MyBase.New(program)
    End Sub

    ''' <summary>Starts the main form again, as a later run of the program does.</summary>
    Private Function StartAgain(ByVal asked As List(Of String)) As WinGuggle.FrmMain
        Dim form As WinGuggle.FrmMain = Nothing
        WhenShown(Click("Yes", asked))
        Run(Sub()
                form = New WinGuggle.FrmMain()
                form.Show()
            End Sub)
        Forget()
        Return form
    End Function

    <Fact>
    Public Sub FirstStartAsksForTheAgreementAndRecordsItLaterStartsDoNot()
        Assert.Equal({"DISCLAIMER"}, Program.Prompts)
        Assert.Equal("1", Program.BackupAfterStart.Last())
        Assert.StartsWith("Windows 7 Professional", Read(Function() Main.Label17.Text))

        Dim asked As New List(Of String)
        Dim later As WinGuggle.FrmMain = StartAgain(asked)
        Assert.Empty(asked)
        Run(Sub() later.Close())
    End Sub

    <Fact>
    Public Sub WindowsKeyIsDecodedAndAnEmptyOneIsNotAvailable()
        Assert.Equal(WindowsKey, Read(Function() Main.TxtKey.Text))

        Dim version As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion"
        Registry.SetValue(version, "DigitalProductId", New Byte(163) {})
        Try
            Dim later As WinGuggle.FrmMain = StartAgain(New List(Of String))
            Assert.Equal("Serial Key is not available", Read(Function() later.TxtKey.Text))
            Run(Sub() later.Close())
        Finally
            Registry.SetValue(version, "DigitalProductId", DigitalProductId(WindowsKey))
        End Try
    End Sub

    <Fact>
    Public Sub OfficeKeyIsFoundUnderTheFirstInstalledVersion()
        Assert.Null(Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Office\15.0"))
        Assert.Equal(OfficeKey, Read(Function() Main.TxtKey2.Text))
    End Sub
End Class
