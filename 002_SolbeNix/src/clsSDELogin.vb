Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.esriSystem
Imports System.Runtime.InteropServices

''' <summary>
''' The ProgId is the COM creation name. Keep it stable for clients that create the class by string.
''' </summary>
<ProgId("clsSDELogin_NET.clsSDELogin")> _
Public Class clsSDELogin

    ''' <summary>
    ''' Returns the opened workspace, or Nothing after showing "Login Unsuccessful". Along the way
    ''' it assigns openSDERasterWorkspace and openSDEWorkspaceGIS_STATS.
    ''' </summary>
    Public Function SDELogin( _
        ByRef username As String, _
        ByRef password As String) As IWorkspace

        'Now making sure all the connection code makes it
        Try

            Dim serverString As String
            Dim portString As String

            'This is for other geodata databases that are available only via the network - BOCES
            'This routine grabs the server string from the regstry - this is for those
            'computers with access to a BOCES data source
            serverString = GetSetting("Pelsalia GeoData Extension", "Server Configuration", "Server", "")
            ' GetSetting reads per-user registry values. A missing entry returns the "" default
            ' given here.
            portString = GetSetting("Pelsalia GeoData Extension", "Server Configuration", "Port", "")

            'Old, pre-BOCES code
            'FYI, this is here because of an error that was causing us major headaches.  Do not
            'Change the numbers, even to resolve this issue.
            If serverString = "" Then
                'If there is no registery entry (which is the case for most users)
                serverString = "gisdata.example"
                ' The default port applies only when the server entry is empty. A server entry
                ' without a port leaves portString as "".
                portString = "5157"
            End If

            Dim pPropertySet As IPropertySet = New PropertySet
            With pPropertySet
                .SetProperty("SERVER", "gisdata.example")
                .SetProperty("INSTANCE", "5157")
                .SetProperty("DATABASE", "oracle")
                .SetProperty("USER", username)
                .SetProperty("PASSWORD", password)
                .SetProperty("VERSION", "SDE.DEFAULT")

            End With

            ' Two separate factory instances are used. One opens the raster workspace, the other
            ' the returned workspace and the statistics workspace.
            Dim RasterWorkspaceFactory As IWorkspaceFactory = _
                New ESRI.ArcGIS.DataSourcesGDB.SdeWorkspaceFactoryClass
            Dim pWorkspaceFactory As IWorkspaceFactory = _
                New ESRI.ArcGIS.DataSourcesGDB.SdeWorkspaceFactoryClass

            ' Do a special open just to make sure the database exists.

            SDELogin = pWorkspaceFactory.Open(pPropertySet, 0)


            '####################################################################################
            'This routine will set the appropriate workspaces for all the forms.  We create two 
            'ones for now, one that is callable when you need rasters, and another when you
            'just need vectors.  It appears raster datasets need to be opened with a different
            'workspace.

            openSDERasterWorkspace = CType(RasterWorkspaceFactory.Open(pPropertySet, 0), IRasterWorkspaceEx)

            ' A new property set is needed because the statistics connection uses serverString and
            ' portString and sets no DATABASE property.
            pPropertySet = New PropertySet
            With pPropertySet
                .SetProperty("SERVER", serverString)
                .SetProperty("INSTANCE", portString)
                .SetProperty("USER", username)
                .SetProperty("PASSWORD", password)
                .SetProperty("VERSION", "SDE.DEFAULT")
            End With
            ' This is the last open. If it fails, the Catch returns Nothing, but
            ' openSDERasterWorkspace keeps the value assigned above.
            openSDEWorkspaceGIS_STATS = pWorkspaceFactory.Open(pPropertySet, 0)

            Dim theLogger As clsLoadResultsTable
            theLogger = New clsLoadResultsTable
            ' Logging runs only after all three opens succeed. An exception here also lands in the
            ' Catch, so the login is reported as failed.
            theLogger.Stats_Recorder("Arcmap login", " ", " ")

        Catch ex As Exception
            MsgBox("Login Unsuccessful", vbCritical, "Login failed")
            SDELogin = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns True only when openSDEWorkspace is set once the loop ends. If it is already set, no
    ''' form is shown.
    ''' </summary>
    Public Function LoginProcess() As Boolean
        ' This function basically checks if the user is logged in.
        ' Otherwise it brings a form that let's them log in.  It repeats until login is successful,
        ' or the user decides to quit the process.  Then it returns to let us know how it goes.

        Dim LoginStatus As Short
        ' Starting at vbYes makes the loop run at least once when no workspace is open.
        LoginStatus = vbYes

        If openSDEWorkspace Is Nothing Then
            While openSDEWorkspace Is Nothing And LoginStatus = vbYes
                ' One login form instance is reused across attempts.
                If FormfrmLogin Is Nothing Then FormfrmLogin = New frmLogin
                FormfrmLogin.ShowDialog()
                If openSDEWorkspace Is Nothing Then
                    LoginStatus = MsgBox("Do you want to continue the login process?", MsgBoxStyle.YesNo, "Username and/or password incorrect")
                End If
            End While
        End If

        If openSDEWorkspace Is Nothing Then
            LoginProcess = False
        Else
            LoginProcess = True
        End If

    End Function
End Class
