' A login-failure form with two buttons that both hide it; the create-username button first passes
' a fixed registration address to ShellOpenFile.
Imports ESRI.ArcGIS.ArcMapUI

Public Class FrmBadLogin
    Private Sub btnCreateUsername_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCreateUsername.Click

        'send user to the registration site to create username
        Dim strSDSURL As String
        Dim lngRtnStatus As Integer

        strSDSURL = "https://accounts.example/data/create_me.html"
        lngRtnStatus = ShellOpenFile(strSDSURL)

        ' Hide keeps the form instance loaded, so it can be shown again without being rebuilt.
        Me.Hide()

    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Hide()
	End Sub
End Class
