Imports System.IO
Imports System.Reflection
Imports ValvoLia

''' <summary>
''' What the tests of ValvoLia share: the main window as Sub Main opens it on a fresh user folder (Mono reads
''' ApplicationData from XDG_CONFIG_HOME), and reaching its Friend controls, private fields and handlers.
''' </summary>
Friend Module MainWindow

    Friend Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Friend Sub NewHome()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", dir)
    End Sub

    ''' <summary>
    ''' The windows of earlier tests still hang on the Shared events of frmHeaders and frmView, so they
    ''' are dropped before a new main window is made.
    ''' </summary>
    Friend Sub DropOldWindowHandlers()
        For Each ev As FieldInfo In {GetType(frmHeaders).GetField("UpdateSendHeadersEvent", BindingFlags.Static Or BindingFlags.NonPublic),
                                     GetType(frmView).GetField("UpdateViewEvent", BindingFlags.Static Or BindingFlags.NonPublic)}
            If ev IsNot Nothing Then ev.SetValue(Nothing, Nothing)
        Next
    End Sub

    ''' <summary>The main window as Sub Main opens it (after the options check).</summary>
    Friend Function StartMain(Optional ByVal freshHome As Boolean = True) As frmMain
        If freshHome Then NewHome()
        Var.SharedVariables.ApplicationName = "LORVATRO Transmitter"
        LORVATRO.config.options.Check()
        DropOldWindowHandlers()
        Dim f As New frmMain
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Designer controls are Friend properties, the window's own values private fields.</summary>
    Friend Function M(ByVal o As Object, ByVal name As String) As Object
        Dim p As PropertyInfo = o.GetType().GetProperty(name, Flags)
        If p IsNot Nothing Then Return p.GetValue(o, Nothing)
        Return o.GetType().GetField(name, Flags).GetValue(o)
    End Function

    Friend Function Run(ByVal o As Object, ByVal method As String, ByVal ParamArray args() As Object) As Object
        For Each mi As MethodInfo In o.GetType().GetMethods(Flags Or BindingFlags.Static)
            If mi.Name = method AndAlso mi.GetParameters().Length = args.Length Then Return mi.Invoke(o, args)
        Next
        Throw New MissingMethodException(method)
    End Function

    Friend Sub Click(ByVal o As Object, ByVal handler As String)
        Run(o, handler, Nothing, EventArgs.Empty)
        Application.DoEvents()
    End Sub

    ''' <summary>Pumps the window's messages until the condition holds (answers come back by BeginInvoke).</summary>
    Friend Sub WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal ms As Integer = 15000)
        Dim until As DateTime = Now.AddMilliseconds(ms)
        While Not cond() AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Application.DoEvents()
    End Sub

    ''' <summary>Runs step on every tick of a window timer, also inside modal dialogs, until disposed.</summary>
    Friend Function OnTick(ByVal stepAction As Action) As System.Windows.Forms.Timer
        Dim t As New System.Windows.Forms.Timer With {.Interval = 150}
        AddHandler t.Tick, Sub() stepAction()
        t.Start()
        Return t
    End Function

    Friend Function OpenForm(Of T As Form)() As T
        For Each fo As Form In Application.OpenForms
            If TypeOf fo Is T Then Return CType(fo, T)
        Next
        Return Nothing
    End Function

    Friend Function Editor(ByVal page As TabPage) As LORVATRO.UI.LORVATROSourceControl
        Return CType(page.Controls(0), LORVATRO.UI.LORVATROSourceControl)
    End Function

End Module
