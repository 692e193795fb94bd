Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' Runs the program's forms on one thread with a message loop, as the program does, answers its
''' dialogs as a user would, and sets up the sample machine.
''' </summary>
Public Module Ui
    Public Const WindowsKey As String = "Q7BCD-MHXR2-VK8G3-TW6P9-Y4JDF"
    Public Const OfficeKey As String = "PV3KT-9WHYB-R2DGM-8XCF4-J6TQB"
    Public Const OemKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\OEMInformation"
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    Private Marshal As Control
    Private ReadOnly Pending As New Queue(Of Func(Of Form, Boolean))
    Private WithEvents Ticker As System.Windows.Forms.Timer

    ''' <summary>Runs action on the forms' thread and hands back what it throws.</summary>
    Public Sub Run(ByVal action As Action)
        If Marshal Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim loopThread As New Thread(Sub()
                                             Marshal = New Control()
                                             Marshal.CreateControl()
                                             Ticker = New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
                                             ready.Set()
                                             Application.Run()
                                         End Sub)
            loopThread.IsBackground = True
            loopThread.SetApartmentState(ApartmentState.STA)
            loopThread.Start()
            ready.WaitOne()
        End If
        Dim failure As Exception = Nothing
        Marshal.Invoke(Sub()
                           Try
                               action()
                           Catch ex As Exception
                               failure = ex
                           End Try
                       End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Public Function Read(Of T)(ByVal getter As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = getter())
        Return result
    End Function

    ''' <summary>Waits, with the forms' loop running, until condition holds.</summary>
    Public Sub WaitUntil(ByVal condition As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(30)
        Do Until Read(condition)
            If Now > deadline Then Throw New TimeoutException()
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>
    ''' Queues one step a dialog: each step is offered the open forms in turn until it takes one.
    ''' </summary>
    Public Sub WhenShown(ByVal ParamArray steps() As Func(Of Form, Boolean))
        SyncLock Pending
            For Each stepToTake In steps
                Pending.Enqueue(stepToTake)
            Next
        End SyncLock
    End Sub

    ''' <summary>A step that clicks the button with this caption, and adds the dialog's title to seen.</summary>
    Public Function Click(ByVal caption As String, Optional ByVal seen As List(Of String) = Nothing) As Func(Of Form, Boolean)
        Return Function(dialog As Form)
                   For Each button In dialog.Controls.OfType(Of Button)()
                       If button.Text.Replace("&", "") = caption And Not TypeOf dialog Is WinGuggle.FrmMain Then
                           If seen IsNot Nothing Then seen.Add(dialog.Text)
                           button.PerformClick()
                           Return True
                       End If
                   Next
                   Return False
               End Function
    End Function

    ''' <summary>Drops the steps that no dialog took.</summary>
    Public Sub Forget()
        SyncLock Pending
            Pending.Clear()
        End SyncLock
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        SyncLock Pending
            If Pending.Count = 0 Then Exit Sub
            For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                If dialog.Visible AndAlso Pending.Peek()(dialog) Then
                    Pending.Dequeue()
                    Exit For
                End If
            Next
        End SyncLock
    End Sub

    ''' <summary>Raises a control's event through its protected On... method, as a user's action does.</summary>
    Public Sub Raise(ByVal target As Control, ByVal eventName As String, Optional ByVal args As EventArgs = Nothing)
        target.GetType().GetMethod("On" & eventName, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {If(args, EventArgs.Empty).GetType()}, Nothing) _
            .Invoke(target, New Object() {If(args, EventArgs.Empty)})
    End Sub

    ''' <summary>A small .bmp logo in a new temporary file.</summary>
    Public Function TempLogo() As String
        Dim logo As String = IO.Path.GetTempFileName()
        Using picture As New Bitmap(4, 4)
            picture.Save(logo, Imaging.ImageFormat.Bmp)
        End Using
        Return logo
    End Function

    ''' <summary>A DigitalProductId that holds key in its 15 bytes from offset 52.</summary>
    Public Function DigitalProductId(ByVal key As String) As Byte()
        Dim id(163) As Byte
        For Each c As Char In key.Replace("-", "")
            Dim carry As Integer = "BCDFGHJKMPQRTVWXY2346789".IndexOf(c)
            For i As Integer = 52 To 66
                carry += id(i) * 24
                id(i) = CByte(carry And 255)
                carry >>= 8
            Next
        Next
        Return id
    End Function

    ''' <summary>The sample Windows 7 machine, with no record that the agreement was accepted.</summary>
    Public Sub ResetMachine()
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE", False)
        Dim version As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion"
        Registry.SetValue(version, "ProductName", "Windows 7 Professional")
        Registry.SetValue(version, "RegisteredOwner", "Sample Owner")
        Registry.SetValue(version, "RegisteredOrganization", "Sample Organization")
        Registry.SetValue(version, "DigitalProductId", DigitalProductId(WindowsKey))
        Registry.SetValue(OemKey, "Manufacturer", "Sample Computers")
        Registry.SetValue(OemKey, "Model", "Sample Desktop 7")
        Registry.SetValue(OemKey, "SupportPhone", "555-0100")
        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Office\14.0\Registration\{90140000-0011-0000-0000-0000000FF1CE}", "DigitalProductId", DigitalProductId(OfficeKey))
    End Sub
End Module

''' <summary>The program started once for all tests, its agreement prompt answered Yes.</summary>
Public Class StartedProgram
    Implements IDisposable

    Public ReadOnly Prompts As New List(Of String)
    Public ReadOnly BackupAfterStart As String()

    Public Sub New()
        IO.File.Delete(Folder & "oem.ini")
        ResetMachine()
        WhenShown(Click("Yes", Prompts))
        Run(Sub() Global.WinGuggle.My.MyProject.Forms.FrmMain.Show())
        BackupAfterStart = IO.File.ReadAllLines(Folder & "oem.ini")
    End Sub

    Public ReadOnly Property Main As WinGuggle.FrmMain
        Get
            Return Read(Function() Global.WinGuggle.My.MyProject.Forms.FrmMain)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub() Application.ExitThread())
    End Sub
End Class

''' <summary>A test of the started program; it begins with no dialog answers left by another.</summary>
Public MustInherit Class ProgramTest
    Protected ReadOnly Program As StartedProgram
    Protected ReadOnly Main As WinGuggle.FrmMain

    Protected Sub New(ByVal program As StartedProgram)
        Forget()
        Me.Program = program
        Main = program.Main
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of StartedProgram)
End Class
