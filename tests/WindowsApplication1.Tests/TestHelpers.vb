''' <summary>
''' Runs the program's own forms in the test process: MainForm is My.Forms.MainForm, its timers
''' run while Pump lets the message loop turn, and the unit is the stand-in named by XPVN_DEVICE.
''' </summary>
<Apartment(Threading.ApartmentState.STA)>
Public MustInherit Class ProgramTest
    Protected Shared ReadOnly StubFolder As String = IO.Path.GetFullPath(IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "..", "..", "..", "..", "stubs"))

    Protected Shared ReadOnly Property Form As MainForm
        Get
            Return WindowsApplication1.My.MyProject.Forms.MainForm
        End Get
    End Property

    ''' <summary>
    ''' Sets the access level as the password dialog does and updates the menus to it.
    ''' </summary>
    Protected Shared Sub Access(ByVal Level As Integer)
        AccessLevel = Level
        Form.UpdateMenuAccess(AccessLevel)
    End Sub

    ''' <summary>
    ''' Lets the message loop run until Condition holds or Seconds pass; returns Condition.
    ''' </summary>
    Protected Shared Function Pump(ByVal Seconds As Double, Optional ByVal Condition As Func(Of Boolean) = Nothing) As Boolean
        Dim Until As DateTime = DateTime.Now.AddSeconds(Seconds)
        While DateTime.Now < Until
            Application.DoEvents()
            If Condition IsNot Nothing AndAlso Condition() Then Return True
            Threading.Thread.Sleep(5)
        End While
        Return Condition IsNot Nothing AndAlso Condition()
    End Function

    ''' <summary>
    ''' Plugs in the unit described by an example file in stubs/ (Nothing unplugs it).
    ''' </summary>
    Protected Shared Sub PlugIn(ByVal ExampleFile As String)
        Environment.SetEnvironmentVariable("XPVN_DEVICE", If(ExampleFile Is Nothing, Nothing, IO.Path.Combine(StubFolder, ExampleFile)))
    End Sub

    Private Shared ReadOnly Failures As New List(Of Exception)

    ''' <summary>
    ''' Shows a fresh MainForm with no unit attached, the unit flags cleared as the program clears
    ''' them, the D/A value as at start, and saved settings at their defaults. An exception in any
    ''' handler fails the test.
    ''' </summary>
    <SetUp>
    Public Sub StartProgram()
        Dim UserConfig As String = Configuration.ConfigurationManager.OpenExeConfiguration(Configuration.ConfigurationUserLevel.PerUserRoamingAndLocal).FilePath
        If IO.File.Exists(UserConfig) Then IO.File.Delete(UserConfig)
        WindowsApplication1.My.Settings.Reset()
        PlugIn(Nothing)
        Close_USB_Port()
        Failures.Clear()
        RemoveHandler Application.ThreadException, AddressOf Record
        AddHandler Application.ThreadException, AddressOf Record
        WindowsApplication1.My.MyProject.Forms.MainForm = Nothing
        Dim Support As New XPVn_Support
        Support.ResetDeviceFlags()
        DtoAValue = -1 : LastDtoAValue = -1
        Form.Show()
        Pump(0.3)
    End Sub

    Private Shared Sub Record(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        Failures.Add(e.Exception)
    End Sub

    <TearDown>
    Public Sub StopProgram()
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
            Open.Close()
        Next
        WindowsApplication1.My.MyProject.Forms.MainForm = Nothing
        PlugIn(Nothing)
        Close_USB_Port()
        Assert.That(Failures, [Is].Empty, String.Join(vbLf, Failures.Select(Function(F) F.ToString())))
    End Sub

    ''' <summary>
    ''' A copy of an example unit file in the temporary folder, with keys added or changed, so a test
    ''' can unplug it (moving it to Path.away, which a failed run may have left) or ask for other
    ''' behaviour.
    ''' </summary>
    Protected Shared Function UnitCopy(ByVal ExampleFile As String, ParamArray Changes() As String) As String
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "xpvn_" & TestContext.CurrentContext.Test.Name & ".txt")
        IO.File.Delete(Path & ".away")
        IO.File.WriteAllLines(Path, IO.File.ReadAllLines(IO.Path.Combine(StubFolder, ExampleFile)).Concat(Changes))
        Return Path
    End Function

    ''' <summary>
    ''' Collects what the stand-in unit prints while Action runs.
    ''' </summary>
    Protected Shared Function UnitOutput(ByVal Action As Action) As String
        Dim Saved As IO.TextWriter = Console.Out
        Dim Captured As New IO.StringWriter
        Console.SetOut(Captured)
        Try
            Action()
        Finally
            Console.SetOut(Saved)
        End Try
        Return Captured.ToString()
    End Function

    ''' <summary>
    ''' Moves a scroll bar as a user drags it, raising its Scroll event.
    ''' </summary>
    Protected Shared Sub ScrollTo(ByVal Bar As ScrollBar, ByVal Value As Integer)
        Bar.Value = Value
        GetType(ScrollBar).GetMethod("OnScroll", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Bar, {New ScrollEventArgs(ScrollEventType.ThumbPosition, Value)})
    End Sub

    ''' <summary>
    ''' Plugs in a unit and waits until the program has identified it.
    ''' </summary>
    Protected Shared Sub Connect(ByVal ExampleFile As String, Optional ByVal Seconds As Double = 30)
        PlugIn(ExampleFile)
        Assert.That(Pump(Seconds, Function() WasConnected), "the program did not connect to " & ExampleFile)
    End Sub

    ''' <summary>
    ''' Clicks a menu item or button whose handler opens a modal dialog of type T, runs Check on
    ''' the dialog while it is shown, then closes it.
    ''' </summary>
    Protected Shared Sub WhileModal(Of T As Form)(ByVal Click As Action, ByVal Check As Action(Of T))
        Dim Watcher As New Timer With {.Interval = 50}
        Dim Seen As T = Nothing
        AddHandler Watcher.Tick, Sub()
                                     Dim Dialog As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(F) F.Modal)
                                     If Dialog Is Nothing Then Exit Sub
                                     Watcher.Stop()
                                     Seen = Dialog
                                     Try
                                         Check(Dialog)
                                     Finally
                                         Dialog.Close()
                                     End Try
                                 End Sub
        Watcher.Start()
        Click()
        Watcher.Dispose()
        Assert.That(Seen, [Is].Not.Null, "no " & GetType(T).Name & " dialog was shown")
    End Sub
End Class
