Imports System.Reflection
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gives each test a configuration folder of its own and an empty CylaTia registry key (in a
''' registry folder of this run's own), shows the main window as the program does, pumps its
''' messages, and answers the modal dialogs it opens.
''' </summary>
Public MustInherit Class TestSupport
    Implements IDisposable

    Public Shared ReadOnly RunFolder As String = Path.Combine(Path.GetTempPath(), "cylatia-tests-" & Process.GetCurrentProcess().Id)
    Public Shared ReadOnly OpenedFile As String = Path.Combine(RunFolder, "opened.txt")
    Protected ReadOnly ConfigFolder As String
    Protected Form As MainForm

    Shared Sub New()
        Directory.CreateDirectory(Path.Combine(RunFolder, "registry"))
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(RunFolder, "registry"))
        ' A desktop browser that writes down each URL it is handed.
        Dim Browser As String = Path.Combine(RunFolder, "xdg-open")
        File.WriteAllText(Browser, "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & OpenedFile & """" & vbLf)
        Process.Start("chmod", "+x """ & Browser & """").WaitForExit()
        ' Web requests go to a proxy on this machine where nothing listens, so none leaves it.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:9")
        Environment.SetEnvironmentVariable("https_proxy", "http://127.0.0.1:9")
        Environment.SetEnvironmentVariable("PATH", RunFolder & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    Protected Sub New()
        ConfigFolder = Path.Combine(RunFolder, Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(ConfigFolder)
        Environment.SetEnvironmentVariable("CYLATIA_CONFIG_DIR", ConfigFolder)
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\CylaTia", False)
        File.Delete(OpenedFile)
    End Sub

    Private Shared DnsServer As DNS.Server.DnsServer

    ''' <summary>
    ''' The DNS server stand-in, serving on 127.0.0.1 port 53 from the current test's records file.
    ''' </summary>
    Protected Shared Sub StartDnsServer()
        If DnsServer Is Nothing Then DnsServer = CylaTia.Platform.DnsServerStandIn.Start(Net.IPAddress.Loopback, 53)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing Then Form.Dispose()
    End Sub

    Protected Sub WriteConfig(ByVal RelativePath As String, ByVal ParamArray Lines As String())
        Dim FilePath As String = Path.Combine(ConfigFolder, RelativePath)
        Directory.CreateDirectory(Path.GetDirectoryName(FilePath))
        File.WriteAllText(FilePath, String.Join(vbLf, Lines) & vbLf)
    End Sub

    Protected Function ConfigPath(ByVal ParamArray Parts As String()) As String
        Return Path.Combine({ConfigFolder}.Concat(Parts).ToArray())
    End Function

    ''' <summary>
    ''' Two postoffices with three mailboxes; sales and bob have one device each.
    ''' </summary>
    Protected Sub WriteDirectory()
        WriteConfig("Postoffices.txt", "PO1", "PO2")
        WriteConfig("Mailboxes.txt", "PO1" & vbTab & "sales", "PO1" & vbTab & "alice", "PO2" & vbTab & "bob")
        Directory.CreateDirectory(ConfigPath("ActiveSync", "PO1", "sales", "DEV1"))
        Directory.CreateDirectory(ConfigPath("ActiveSync", "PO2", "bob", "DEV2"))
    End Sub

    Protected Shared Function RegistryValue(ByVal Name As String) As Object
        Using Key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\CylaTia\CylaTia")
            Return If(Key Is Nothing, Nothing, Key.GetValue(Name))
        End Using
    End Function

    Protected Shared Sub SetRegistryValue(ByVal Name As String, ByVal Value As Object)
        Using Key As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\CylaTia\CylaTia")
            Key.SetValue(Name, Value)
        End Using
    End Sub

    ''' <summary>
    ''' Starts the main window as My.MyApplication does, and shows the given tab.
    ''' </summary>
    Protected Function ShowMainForm(Optional ByVal Tab As String = Nothing) As MainForm
        Form = New MainForm
        Form.Show()
        Pump()
        If Tab IsNot Nothing Then
            Form.MainTabControl.SelectedTab = Form.MainTabControl.TabPages(Tab)
            Pump()
        End If
        Return Form
    End Function

    ''' <summary>
    ''' Runs the message loop until Condition holds (or, with none, for a moment).
    ''' </summary>
    Protected Shared Sub Pump(Optional ByVal Condition As Func(Of Boolean) = Nothing)
        Dim Deadline As Date = Date.Now.AddSeconds(If(Condition Is Nothing, 0.3, 30))
        Do
            Application.DoEvents()
            If Condition IsNot Nothing AndAlso Condition() Then Return
            Threading.Thread.Sleep(10)
        Loop While Date.Now < Deadline
        If Condition IsNot Nothing Then Assert.True(Condition(), "timed out")
    End Sub

    ''' <summary>
    ''' Runs Action while answering, in turn, each modal dialog it opens with the next handler;
    ''' returns each dialog's message (a message box's text, else the form's caption).
    ''' </summary>
    Protected Shared Function WithDialogs(ByVal Action As Action, ByVal ParamArray Handlers As Action(Of Form)()) As List(Of String)
        Dim Seen As New List(Of String)
        Dim Answered As New HashSet(Of Form)
        Dim Timer As New Timer With {.Interval = 100}
        AddHandler Timer.Tick, Sub()
                                   Dim Dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(F) F.Modal AndAlso F.Visible AndAlso Not Answered.Contains(F))
                                   If Dialog Is Nothing OrElse Seen.Count >= Handlers.Length Then Return
                                   Answered.Add(Dialog)
                                   Dim TextField As FieldInfo = Dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   Seen.Add(If(TextField Is Nothing, Dialog.Text, CStr(TextField.GetValue(Dialog))))
                                   Handlers(Seen.Count - 1)(Dialog)
                               End Sub
        Timer.Start()
        Try
            Action()
        Finally
            Timer.Stop()
        End Try
        Assert.Equal(Handlers.Length, Seen.Count)
        Return Seen
    End Function

    Protected Shared Function Answer(ByVal Result As DialogResult) As Action(Of Form)
        Return Sub(Dialog) Dialog.DialogResult = Result
    End Function

    ''' <summary>
    ''' Each row of List as its columns' texts joined by "|".
    ''' </summary>
    Protected Shared Function Rows(ByVal List As ListView) As String()
        Return List.Items.Cast(Of ListViewItem)().Select(Function(Item) String.Join("|", Item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(S) S.Text))).ToArray()
    End Function

    Protected Shared Function Find(Of T As Control)(ByVal Parent As Control, ByVal Name As String) As T
        Return DirectCast(Parent.Controls.Find(Name, True).First(), T)
    End Function

    Protected Shared Sub DoubleClick(ByVal Target As Control)
        GetType(Control).GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
    End Sub

    Protected Shared Sub Invoke(ByVal Target As Control, ByVal Method As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {Args})
    End Sub

    ''' <summary>
    ''' Whether Click hands Url to the desktop's browser. Mono's shell execute finds no URL handler
    ''' on this machine and throws from Process.Start instead, which counts as the hand-off.
    ''' </summary>
    Protected Shared Function HandedToBrowser(ByVal Click As Action, ByVal Url As String) As Boolean
        File.Delete(OpenedFile)
        Dim Failure As Exception = Record.Exception(Sub() Click())
        If TypeOf Failure Is TargetInvocationException Then Failure = Failure.InnerException
        If Failure Is Nothing Then
            Pump(Function() File.Exists(OpenedFile))
            Return File.ReadAllText(OpenedFile).Trim() = Url
        End If
        Return TypeOf Failure Is ComponentModel.Win32Exception AndAlso Failure.StackTrace.Contains("System.Diagnostics.Process.Start")
    End Function
End Class
