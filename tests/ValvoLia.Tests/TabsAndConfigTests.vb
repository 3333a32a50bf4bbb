Imports System.IO
Imports System.Reflection
Imports Xunit
Imports ValvoLia

' Jobs 7-12: request/response tabs, format and validate, configurations, clear, program log, panes.
' Each test starts the program's main window on its own empty user folder (Mono reads ApplicationData
' from XDG_CONFIG_HOME), set up as Sub Main does before Application.Run(New frmMain).
Public Class TabsAndConfigTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Private Shared Function StartMain(Optional ByVal freshHome As Boolean = True) As frmMain
        If freshHome Then
            Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
            Directory.CreateDirectory(dir)
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", dir)
        End If
        Var.SharedVariables.ApplicationName = "LORVATRO Transmitter"
        LORVATRO.config.options.Check()
        Dim f As New frmMain
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' Designer controls are Friend properties, the form's own values private fields.
    Private Shared Function M(ByVal o As Object, ByVal name As String) As Object
        Dim p As PropertyInfo = o.GetType().GetProperty(name, Flags)
        If p IsNot Nothing Then Return p.GetValue(o, Nothing)
        Return o.GetType().GetField(name, Flags).GetValue(o)
    End Function

    Private Shared Function Run(ByVal o As Object, ByVal method As String, ByVal ParamArray args() As Object) As Object
        For Each mi As MethodInfo In o.GetType().GetMethods(Flags)
            If mi.Name = method AndAlso mi.GetParameters().Length = args.Length Then Return mi.Invoke(o, args)
        Next
        Throw New MissingMethodException(method)
    End Function

    Private Shared Sub Click(ByVal f As Object, ByVal handler As String)
        Run(f, handler, Nothing, EventArgs.Empty)
        Application.DoEvents()
    End Sub

    Private Shared Function Editor(ByVal page As TabPage) As LORVATRO.UI.LORVATROSourceControl
        Return CType(page.Controls(0), LORVATRO.UI.LORVATROSourceControl)
    End Function

    <Fact>
    Public Sub Explore()
        Dim f As frmMain = StartMain()
        Dim send As TabControl = M(f, "tabControlSend")
        Dim rec As TabControl = M(f, "tabControlReceived")
        Console.WriteLine("WD=" & Var.SharedVariables.WorkingDirectory & " send=" & send.TabPages.Count & " rec=" & rec.TabPages.Count)
        Console.WriteLine("options exists=" & File.Exists(Var.SharedVariables.WorkingDirectory & "config\options.xml"))
        Click(f, "ToolStripMenuItemNew_Click")
        Console.WriteLine("after new send=" & send.TabPages.Count & " sel=" & send.SelectedTab.Text)
        Dim tcc As LORVATRO.UI.TagControlClass = send.SelectedTab.Tag
        Console.WriteLine("file=" & tcc.FileName & " exists=" & File.Exists(tcc.FileName))
        Editor(send.SelectedTab).Text = "<a><b>1</b></a>"
        Click(f, "btnFormat_Click")
        Console.WriteLine("formatted=[" & Editor(send.SelectedTab).Text & "]")
        Click(f, "btnBlankRight_Click")
        Console.WriteLine("after blank right rec=" & rec.TabPages.Count & " sel=" & rec.SelectedTab.Text)
        Dim lst As ListView = M(f, "lstInfo")
        Console.WriteLine("log rows=" & lst.Items.Count)
        For Each it As ListViewItem In lst.Items
            Console.WriteLine("  log: " & it.SubItems(4).Text & " / " & it.SubItems(5).Text)
        Next
        f.Close()
        Application.DoEvents()
        For Each fn As String In Directory.GetFileSystemEntries(Var.SharedVariables.WorkingDirectory, "*", SearchOption.AllDirectories)
            Console.WriteLine("  " & fn)
        Next
    End Sub

    <Fact>
    Public Sub Explore9()
        Dim f As frmMain = StartMain()
        Dim send As TabControl = M(f, "tabControlSend")
        Click(f, "ToolStripMenuItemNew_Click")
        Editor(send.SelectedTab).Text = "<first>1</first>"
        Click(f, "ToolStripMenuItemNew_Click")
        Editor(send.SelectedTab).Text = "{""second"":2}"
        CType(M(f, "txtURL"), ComboBox).Text = "http://127.0.0.1:8787/svc"
        Run(f, "AddHeader", "SOAPAction", "urn:op")
        f.Close()
        Application.DoEvents()
        Dim wd As String = Var.SharedVariables.WorkingDirectory
        Console.WriteLine(File.ReadAllText(wd & "config\config_last.xml"))
        Dim g As frmMain = StartMain(False)
        send = M(g, "tabControlSend")
        Console.WriteLine("restart send=" & send.TabPages.Count & " url=" & CType(M(g, "txtURL"), ComboBox).Text)
        For Each p As TabPage In send.TabPages
            Dim t As String = ""
            If p.Controls.Count > 0 Then t = Editor(p).Text
            Console.WriteLine("  tab " & p.Name & " [" & p.Text & "] = " & t)
        Next
        For Each h As ZensaLin.HTTPheaders In CType(M(g, "aLORVATRO_H"), ArrayList)
            Console.WriteLine("  header " & h.Name & "=" & h.Value)
        Next
        Dim lst As ListView = M(g, "lstInfo")
        For Each it As ListViewItem In lst.Items
            Console.WriteLine("  log: " & it.SubItems(4).Text & " / " & it.SubItems(5).Text)
        Next
        g.Close()
    End Sub

End Class
