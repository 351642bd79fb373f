Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Windows.Forms
Imports ArcMap
Imports ESRI.ArcGIS.Geodatabase
Imports Xunit

' Login, update check, bad-login form and the statistics row, against the geodatabase and web
' stand-ins that run.sh starts (login of stubs/sde/login.env in SDE_USER and SDE_PASSWORD).
Public Class LoginTests
    Implements IDisposable

    ''' <summary>
    ''' Both are read once per process; an unset variable gives Nothing, and every login that uses
    ''' it then fails.
    ''' </summary>
    Private Shared ReadOnly User As String = Environment.GetEnvironmentVariable("SDE_USER")
    Private Shared ReadOnly Password As String = Environment.GetEnvironmentVariable("SDE_PASSWORD")
    ''' <summary>
    ''' Filled by the Answer steps in the order the message boxes appear. xUnit makes a new instance
    ''' for each test, so each test starts with an empty list.
    ''' </summary>
    Friend ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' Tests point the process-wide proxy at local ports, so the proxy in force at construction is
    ''' kept here and put back in Dispose.
    ''' </summary>
    Private ReadOnly SavedProxy As IWebProxy = WebRequest.DefaultWebProxy

    ''' <summary>
    ''' xUnit runs this before each test: clearing the workspaces and the form references makes each
    ''' test start logged out, with the add-in creating fresh forms. SearchTests and SearchFormTests
    ''' make an instance for the same reset and for its Answer steps.
    ''' </summary>
    Public Sub New()
        GlobalVars.openSDEWorkspace = Nothing
        GlobalVars.openSDERasterWorkspace = Nothing
        GlobalVars.openSDEWorkspaceGIS_STATS = Nothing
        GlobalVars.FormfrmLogin = Nothing
        GlobalVars.FormfrmBadLogin = Nothing
        GlobalVars.FormfrmSearchForm = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        WebRequest.DefaultWebProxy = SavedProxy
    End Sub

    <Fact>
    Public Sub SearchMetadataAsksForTheLoginThenOpensTheSearchForm()
        Dim searchForm As Form = Nothing
        Using window As HostWindow = AddInTests.LoadHost()
            ' The steps in order: an empty name brings "Please enter a username", answered OK; a
            ' name without a password brings "Please enter a password", answered OK; the right
            ' login then opens the search form, which the last step keeps and closes.
            WithDialogs(Sub() window.Toolbars.Single().Items(0).PerformClick(),
                        Login("", ""), Answer("OK"), Login(User, ""), Answer("OK"), Login(User, Password),
                        Function(f) Done(TypeOf f Is SearchForm, f,
                                         Sub()
                                             searchForm = f
                                             f.Close()
                                         End Sub))
        End Using
        Assert.Equal({"Please enter a username", "Please enter a password"}, Messages)
        ' Same checks that the global holds the very form that was shown, not a second one.
        Assert.Same(GlobalVars.FormfrmSearchForm, searchForm)
        Assert.NotNull(GlobalVars.openSDEWorkspace)
        Assert.NotNull(GlobalVars.openSDERasterWorkspace)
        Assert.NotNull(GlobalVars.openSDEWorkspaceGIS_STATS)
    End Sub

    <Fact>
    Public Sub WrongPasswordFailsAndNoEndsTheLogin()
        Using window As HostWindow = AddInTests.LoadHost()
            ' After OK on "Login Unsuccessful", the question about continuing is answered No,
            ' which ends the login with no workspace and no search form, as the asserts below
            ' check.
            WithDialogs(Sub() window.Toolbars.Single().Items(0).PerformClick(),
                        Login(User, Password & "x"), Answer("OK"), Answer("No"))
        End Using
        Assert.Equal({"Login Unsuccessful", "Do you want to continue the login process?"}, Messages)
        Assert.Null(GlobalVars.openSDEWorkspace)
        Assert.Null(GlobalVars.FormfrmSearchForm)
    End Sub

    <Fact>
    Public Sub UpdateCheckTellsOfANewerVersion()
        Dim page As String = Path.GetTempFileName()
        ' The page holds a version higher than the add-in's, so the update check finds the add-in
        ' out of date.
        File.WriteAllText(page, "99.0.0.0" & vbLf)
        ' The same start info is reused to stop the server in the Finally block, so the stop call
        ' gets the same port and page.
        Dim info As New ProcessStartInfo("bash", Path.Combine(RepoRoot(), "stubs/web/server.sh") & " " & "start") With {.UseShellExecute = False}
        info.EnvironmentVariables("WEB_PORT") = "8699"
        info.EnvironmentVariables("WEB_UPDATE_PAGE") = page
        Process.Start(info).WaitForExit()
        ' Every web request now goes through this proxy, so the update check reaches the local
        ' server whatever host it names.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:8699")
        Try
            GlobalVars.FormfrmLogin = New frmLogin
            ' After the login, the only dialog expected is the update notice, answered OK.
            WithDialogs(Sub() GlobalVars.FormfrmLogin.ShowDialog(), Login(User, Password), Answer("OK"))
        Finally
            ' Runs even when the dialogs fail, so the server is stopped and the page file removed
            ' on every path.
            info.Arguments = Path.Combine(RepoRoot(), "stubs/web/server.sh") & " stop"
            Process.Start(info).WaitForExit()
            File.Delete(page)
        End Try
        ' Single() also fails if any other message box appeared.
        Assert.StartsWith("The Pelsalia Geodata Search Toolbar is out of date on this machine", Messages.Single())
    End Sub

    <Fact>
    Public Sub UnreachableUpdatePageKeepsTheLoginAndBadLoginFormOffersTheAccountPage()
        Dim record As String = AddInTests.RecordBrowser()
        ' Nothing answers on this port: the update page can't be reached, and the login still stands.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:9")
        GlobalVars.FormfrmLogin = New frmLogin
        WithDialogs(Sub() GlobalVars.FormfrmLogin.ShowDialog(), Login(User, Password))
        ' A failed update check must not undo a good login, and no bad-login form is made.
        Assert.NotNull(GlobalVars.openSDEWorkspace)
        Assert.Null(GlobalVars.FormfrmBadLogin)
        GlobalVars.FormfrmBadLogin = New FrmBadLogin
        WithDialogs(Sub() GlobalVars.FormfrmBadLogin.ShowDialog(),
                    Function(f) Done(TypeOf f Is FrmBadLogin, f, Sub() GlobalVars.FormfrmBadLogin.btnCreateUsername.PerformClick()))
        ' WaitFor gives up after about five seconds without failing, so the assertion that follows
        ' is what reports a missing address.
        WaitFor(Function() File.Exists(record) AndAlso File.ReadAllText(record) <> "")
        Assert.Equal("https://accounts.example/data/create_me.html", File.ReadAllText(record).Trim())
        Assert.False(GlobalVars.FormfrmBadLogin.Visible)
        File.Delete(record)
        ' Shown again so the second button can be checked: Command1 must hide the form too.
        GlobalVars.FormfrmBadLogin.Show()
        GlobalVars.FormfrmBadLogin.Command1.PerformClick()
        Assert.False(GlobalVars.FormfrmBadLogin.Visible)
    End Sub

    <Fact>
    Public Sub RecorderWritesOneStatisticsRow()
        ' The query below reads GlobalVars.openSDEWorkspaceGIS_STATS, which this login is expected
        ' to open along with the main workspace.
        Assert.NotNull(New clsSDELogin().SDELogin(User, Password))
        ' Only the username is set on the login form; the row's PATRON column is expected to match
        ' it.
        GlobalVars.FormfrmLogin = New frmLogin With {.theUsernameTxt = User}
        ' The tick count makes the layer name unique per run, so rows from earlier runs in the
        ' shared statistics table are ignored.
        Dim layer As String = "SDE.RECORDER_" & DateTime.Now.Ticks
        ' Three message boxes are answered; their texts are checked against Messages at the end.
        WithDialogs(Sub() Call New frmResults().Recorder(layer, "Add Layer"), Answer("OK"), Answer("OK"), Answer("OK"))
        Dim query As IQueryDef = CType(GlobalVars.openSDEWorkspaceGIS_STATS, IFeatureWorkspace).CreateQueryDef()
        query.SubFields = "LAYER_NAME, PATRON, ACTION_PERFORMED, LOG_YEAR, LOG_MONTH, LOG_DATE"
        query.Tables = "GIS_STATS.ARCMAP_STATS"
        Dim cursor As ICursor = query.Evaluate()
        Dim rows As New List(Of String())
        Dim row As IRow = cursor.NextRow()
        While row IsNot Nothing
            ' Only this run's rows are kept, with columns 1 to 5 as strings, in the order of
            ' SubFields.
            If CStr(row.Value(0)) = layer Then rows.Add(Enumerable.Range(1, 5).Select(Function(i) CStr(row.Value(i))).ToArray())
            row = cursor.NextRow()
        End While
        ' rows.Single() fails if the recorder wrote no row or more than one. CStr gives month and
        ' day without leading zeros, for example 3 for March.
        Assert.Equal({User, "Add Layer", CStr(Today.Year), CStr(Today.Month), CStr(Today.Day)}, rows.Single())
        Assert.Equal({"In recorder", "1", "2"}, Messages)
    End Sub

    ''' <summary>
    ''' Runs action while a timer on this thread drives the dialogs it opens: each tick hands the
    ''' newest visible form to the next step, which returns True once it has dealt with it. A dialog
    ''' that no step takes within 20 seconds is closed, so a test whose dialog goes unanswered fails
    ''' instead of hanging.
    ''' </summary>
    Friend Shared Sub WithDialogs(action As Action, ParamArray steps() As Func(Of Form, Boolean))
        ' The queue keeps the steps' order: a form the head step refuses counts as idle and is
        ' never offered to later steps.
        Dim pending As New Queue(Of Func(Of Form, Boolean))(steps)
        Dim idle As Integer = 0
        ' A Windows Forms timer ticks through the message loop of this thread, so steps run only
        ' while the action pumps messages, for example inside ShowDialog or a message box.
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    ' OpenForms lists forms in opening order, so the last visible one is the
                    ' newest dialog, such as a message box over the login form.
                    Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
                    If top Is Nothing Then Return
                    If pending.Count > 0 AndAlso pending.Peek()(top) Then
                        pending.Dequeue()
                        idle = 0
                    Else
                        idle += 1
                        ' 400 idle ticks at 50 ms make the 20 seconds; closing the top form ends
                        ' its modal loop so the action can return.
                        If idle > 400 Then top.Close()
                    End If
                End Sub
            timer.Start()
            ' The timer is disposed at End Using, so no tick runs after the action has returned.
            action()
        End Using
        ' A step left over means a dialog the test expected never appeared.
        Assert.Empty(pending)
    End Sub

    ''' <summary>A step for the login form: types the name and password, then clicks Login.</summary>
    Private Shared Function Login(name As String, pass As String) As Func(Of Form, Boolean)
        ' Any other form gives False, so the step waits until the login form is on top.
        Return Function(f)
                   Dim form As frmLogin = TryCast(f, frmLogin)
                   If form Is Nothing Then Return False
                   form.txtUsername.Text = name
                   form.txtPassword.Text = pass
                   ' The click is posted through Done rather than made here, because it can open
                   ' the next modal dialog.
                   Return Done(True, form, AddressOf form.btnLogin.PerformClick)
               End Function
    End Function

    ''' <summary>A step for a message box: notes its text and clicks the button.</summary>
    Friend Function Answer(button As String) As Func(Of Form, Boolean)
        Return Function(f)
                   ' A form counts as a message box only if its type has the private instance
                   ' field msgbox_text; that field's value is the text noted.
                   Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                   If text Is Nothing Then Return False
                   Messages.Add(CStr(text.GetValue(f)))
                   ' Ampersands are removed so a caption such as "&OK" matches "OK"; First throws
                   ' inside the tick if no button matches.
                   Dim target As Button = f.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button)
                   Return Done(True, f, AddressOf target.PerformClick)
               End Function
    End Function

    ''' <summary>When matched, runs act once the tick is over (from the form's message loop).</summary>
    Friend Shared Function Done(matched As Boolean, f As Form, act As MethodInvoker) As Boolean
        ' BeginInvoke posts act to the form's message queue, so a click that opens another modal
        ' dialog runs after the tick handler returns instead of inside it.
        If matched Then f.BeginInvoke(act)
        Return matched
    End Function

    ''' <summary>
    ''' Polls up to 100 times, 50 ms apart (about five seconds), and returns quietly when time runs
    ''' out; callers assert afterwards.
    ''' </summary>
    Friend Shared Sub WaitFor(condition As Func(Of Boolean))
        Dim waited As Integer = 0
        While Not condition() AndAlso waited < 100
            Threading.Thread.Sleep(50)
            waited += 1
        End While
    End Sub

    ''' <summary>
    ''' Climbs from the folder of the test binaries, one parent at a time, until it reaches a folder
    ''' that holds run.sh.
    ''' </summary>
    Private Shared Function RepoRoot() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        While Not File.Exists(Path.Combine(folder, "run.sh"))
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Return folder
    End Function
End Class
