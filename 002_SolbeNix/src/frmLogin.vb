' Runs the login form. It takes a username and password, rejects empty ones, and passes them to
' clsSDELogin.SDELogin. The result is stored in the shared openSDEWorkspace, and then the form is
' hidden and an update check runs. A failed login shows a bad-login dialog, which is created once
' and kept in a shared variable. The other handlers open account web pages through ShellOpenFile.
Imports ESRI.ArcGIS.GeoDatabaseDistributed

Public Class frmLogin
    Public theUsernameTxt As String
    Public thePasswordTxt As String
    Private Declare Function GetUserName Lib "advapi32.dll" Alias "GetUserNameA" (ByVal lpBuffer As String, ByRef nSize As Integer) As Integer

    Private Sub btnCreateUsername_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Doc As String
        Dim lReturn As Integer
        Doc = "https://accounts.example/secure/create_acct.cgi"
        lReturn = ShellOpenFile(Doc)
    End Sub

    Private Sub btnLogin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnLogin.Click
        On Error GoTo caught
        ' The fields are cleared first, so if reading a text box fails they hold no values from an
        ' earlier attempt.
        theUsernameTxt = ""
        thePasswordTxt = ""
        theUsernameTxt = Me.txtUsername.Text
        thePasswordTxt = Me.txtPassword.Text
        ' Both empty checks return before any login attempt. The password is only checked once a
        ' username is present.
        If theUsernameTxt = "" Then
            MsgBox("Please enter a username")
            Exit Sub
        End If
        If thePasswordTxt = "" Then
            MsgBox("Please enter a password")
            Exit Sub
        End If

        Dim pSDELogin As New clsSDELogin

        ' An error raised in SDELogin jumps to caught before openSDEWorkspace is assigned;
        ' testForUpdates handles its own errors.
        openSDEWorkspace = pSDELogin.SDELogin(theUsernameTxt, thePasswordTxt)
        Me.Hide()
        testForUpdates()

        Exit Sub

caught:
        ' The dialog is created only on the first failure and reused afterwards. This form is
        ' hidden before the dialog opens modally, and Err.Clear resets the error state for the
        ' next attempt.
        If FormfrmBadLogin Is Nothing Then FormfrmBadLogin = New FrmBadLogin
        Me.Hide()
        FormfrmBadLogin.ShowDialog()
        Err.Clear()

    End Sub

    Private Sub testForUpdates()
        Dim currentExtensionVersion
        Try
            currentExtensionVersion = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Please copy error text and forward to " & HelpEmail)
            Return
        End Try
        Dim TheRequest As System.Net.WebRequest = System.Net.WebRequest.Create("http://updates.example/geowebUpdates.html")

        ' Errors while fetching or reading the version line are swallowed, so the check quietly does
        ' nothing.
        Try
            Dim TheResponse As System.Net.HttpWebResponse = TheRequest.GetResponse()
            Dim TheStream As System.IO.Stream = TheResponse.GetResponseStream
            Dim TheStreamReader As New System.IO.StreamReader(TheStream)
            Dim latestVersion As String
            latestVersion = TheStreamReader.ReadLine()
            If latestVersion <> currentExtensionVersion Then
                MsgBox("The Pelsalia Geodata Search Toolbar is out of date on this machine" & vbCrLf & "Contact GIS Help (" & HelpEmail & ") for upgrade information" & vbCrLf & "If you are not the administrator for this machine, please ask the administrator to upgrade this machine", MsgBoxStyle.Information, "Time to upgrade your Pelsalia Geodata Search Toolbar")
            End If
            TheStreamReader.Close()

            TheStreamReader.Dispose()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub addWFSlayer()
        Dim TOCresults As String
        Dim WFSURL As String = "http://geoserver.example/wfs"
        Try
            Dim Wfs As IWFSServer = New WFSServerClass
            ' The endpoint must be set before GetData requests the capabilities by HTTP GET. The
            ' raw response text is shown.
            Wfs.SetParameter("URL", WFSURL)
            TOCresults = Wfs.GetData(esriWFSHttpVerb.esriWFSHttpGet, "getcapabilities").ToString
            MsgBox(TOCresults)
        Catch ex As Exception

            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Please copy error text and forward to " & HelpEmail)
        End Try
    End Sub

    Private Sub btnCreatePassword_Click()
        Dim Doc As String
        Dim lReturn As Integer
        Doc = "https://accounts.example/secure/create_acct.cgi"
        lReturn = ShellOpenFile(Doc)
    End Sub

    Private Sub btnChangePassword_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Doc As String
        Dim lReturn As Integer
        Doc = "https://accounts.example/secure/change_acct.cgi"
        lReturn = ShellOpenFile(Doc)
    End Sub

    ''' <summary>
    ''' This only hides the form. No login is attempted and openSDEWorkspace is left unchanged.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Hide()
    End Sub

    Private Sub frmLogin_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim userBuffer As String
        Dim bufferLength As Integer
        ' The buffer is filled with 255 spaces beforehand because the API writes into the caller's
        ' string. bufferLength is passed ByRef: it tells the API the buffer's capacity and
        ' receives the length the API reports.
        userBuffer = Space(255)
        bufferLength = Len(userBuffer)
        GetUserName(userBuffer, bufferLength)
        Dim userName As String
        If bufferLength > 0 Then
            userName = Strings.Left(userBuffer, bufferLength)
        Else : userName = Nothing
        End If
        ' Keeps at most eight characters, in lowercase, so "JSmithson" becomes "jsmithso". Left on
        ' Nothing returns an empty string.
        userName = LCase(Strings.Left(userName, 8))

    End Sub

    Private Sub btnCheckExtension_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lblUsername_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUsername.Click

    End Sub
End Class
