' Shows search results in a grid where the second cell of each row holds a layer name and the
' third its geometry type. The buttons act on the selected rows: they add layers to the map
' through clsGrabbingData.GrabLayer, open a metadata page per layer through ShellOpenFile, reopen
' the basic search form, or run a map query. Most actions first log through
' clsLoadResultsTable.Stats_Recorder. The form instance is shared as GlobalVars.FormFrmResults and
' is hidden rather than closed when the user closes it. Recorder writes one row per call to a
' stats table, holding the user name, action, layer and time parts.
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Framework

Public Class frmResults
    Inherits System.Windows.Forms.Form

    Private Sub cmdAddToMap_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddToMAp.Click
        ' This function processes when people click the Add To Map button at the bottom of the form
        Dim aCount As Integer ' How many rows selected
        Dim badCall As Boolean
        Dim theLayers() As String = Nothing ' set array to null to clear previous file names from previous activities
        Dim theLayerName As String  ' Each time someone adds layer preping to recorde it
        Dim theAdd As clsGrabbingData
        Dim i As Integer
        Dim statsRecorder As clsLoadResultsTable
        Dim theGeometryType As String
        Try
            ' Counts only rows in the Selected state, so a selected cell alone does not count.
            ' With nothing selected the message branch runs instead of the loop.
            aCount = dgvSearchResults.Rows.GetRowCount(DataGridViewElementStates.Selected) ' How many rows got selected?
            If aCount > 0 Then 'Rows got selected

                statsRecorder = New clsLoadResultsTable


                ' The loop walks SelectedRows by position from 0 to aCount - 1, so aCount must
                ' equal the size of that collection.
                For i = 0 To (aCount - 1)
                    ' Cells(1) is the second column, because indexes start at zero. Its value is
                    ' converted implicitly to String.
                    theLayerName = dgvSearchResults.SelectedRows.Item(i).Cells(1).Value 'get name of layer selected
                    badCall = statsRecorder.Stats_Recorder("Add Layer", theLayerName, " ")
                    theGeometryType = dgvSearchResults.SelectedRows.Item(i).Cells(2).Value
                    ' A new clsGrabbingData is made for each layer, so no state carries from one
                    ' layer to the next.
                    theAdd = New clsGrabbingData ' Get layers or messge user about error
                    badCall = theAdd.GrabLayer(theLayerName, theGeometryType) ' Get layers or messge user about error

                Next


            Else ' No rows selected
                MsgBox("Please select one or more layers by clicking on the box to the left of the layer(s) you want to add (use the ctrl key to select multiple layers)", MsgBoxStyle.Exclamation, "Pelsalia Geodata Search Tool")


            End If


            GlobalVars.FormFrmResults.TopMost = False ' get rid of javascript alert windows after completes
        Catch ex As Exception
            ' Any exception from the counting, logging or grabbing steps ends the loop and shows
            ' the full exception text.
            MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Please copy and forward to " & GlobalVars.HelpEmail)
        End Try
    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click

        GlobalVars.FormFrmResults.TopMost = False
        ' Only hides the form, so the shared instance in GlobalVars keeps its grid contents for
        ' later use.
        Hide()


    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        Dim badCall As Integer
        Dim aRecorder As Object
        Dim statsRecorder As New clsLoadResultsTable
        aRecorder = statsRecorder.Stats_Recorder("Help", " ", "Results form")
        badCall = ShellOpenFile("http://library.example/gis/data/repository/geodatahelp.html")
        TopMost = False ' get rid of javascript alert windows after completes
    End Sub

    Private Sub cmdSearchAgain_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearchAgain.Click
        ' Creates the basic form lazily, so the first click works even if that form was never
        ' opened.
        If GlobalVars.FormfrmBasic Is Nothing Then GlobalVars.FormfrmBasic = New FrmBasic
        ' If the search type is Geometry, the form shows the geometry list and disables the
        ' any/all choice before it is displayed again.
        If GlobalVars.FormfrmBasic.cboSearchType.Text = "Geometry" Then
            GlobalVars.FormfrmBasic.cboSeachAnyAll.Enabled = False
            GlobalVars.FormfrmBasic.cboGeometryChoices.Visible = True
        End If
        TopMost = False ' get rid of javascript alert windows after completes
        GlobalVars.FormfrmBasic.Show()

        Hide()
    End Sub

    Private Sub cmdSpatialSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpatialSearch.Click
        Dim theresults As Object
        ' Hides this form before the query runs. The value returned by RunMapQuery is not used.
        Hide()
        theresults = New clsLoadResultsTable().RunMapQuery
        TopMost = False ' get rid of javascript alert windows after completes
    End Sub

    Private Sub cmdViewMetadata_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdViewMetadata.Click
        ' This function opens the metadata page of each selected layer
        Dim thelayer As String = Nothing
        Dim BadCall As Integer
        Dim aRecorder As Object
        Dim aCount As Integer ' How many rows selected
        Dim statsRecorder As clsLoadResultsTable

        Dim i As Integer
        statsRecorder = New clsLoadResultsTable
        ' This first entry is logged before the selection is checked, while thelayer is still
        ' Nothing. A further entry follows for each selected layer.
        aRecorder = statsRecorder.Stats_Recorder("View Metadata", thelayer, " ")

        aCount = dgvSearchResults.Rows.GetRowCount(DataGridViewElementStates.Selected)

        If aCount > 0 Then  'at least one layer got selected; Sometimes this action is triggered when nothing is actually selected

            For i = 0 To (aCount - 1)
                thelayer = dgvSearchResults.SelectedRows.Item(i).Cells(1).Value
                aRecorder = statsRecorder.Stats_Recorder("View metadata", thelayer, " ")
                ' Opens one page per selected layer, with the layer name added to the end of the
                ' query string as given.
                BadCall = ShellOpenFile("http://geodata.example:8080/catalog/metadataDisplay.jsp?XSLTLayerName=" & thelayer)
            Next

        Else  ' Nothing selected
            MsgBox("Please select one or layers by clicking on the box to the left of the layer(s) you want to add (use the ctrl key to select multiple layers)", MsgBoxStyle.Exclamation, "Pelsalia Geodata Search Tool")

        End If
        TopMost = False ' get rid of javascript alert windows after completes
    End Sub
    Private Sub frmResults_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Raises the form above its sibling windows each time it becomes active.
        BringToFront()
    End Sub
    Private Sub frmResults_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus


    End Sub


    Private Sub frmResults_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' The handler is Shared, so it reaches the form through GlobalVars.FormFrmResults and not
    ''' through Me.
    ''' </summary>
    Public Shared Sub frmResults_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        GlobalVars.FormFrmResults.TopMost = False ' get rid of javascript alert windows after completes
        ' A close by the user is cancelled and the form is hidden, so the instance can be reused.
        ' For any other close reason, Cancel keeps the value it came in with, and the form is
        ' hidden before it closes.
        If UnloadMode = CloseReason.UserClosing Then
            Cancel = True
            GlobalVars.FormFrmResults.Hide()
        Else
            ' Else frmBasic maybe loading a new Access database, so let go of label form object

            GlobalVars.FormFrmResults.Hide()
        End If
        ' The local copy of Cancel is written back to the event args, because changing the local
        ' variable alone would have no effect.
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' theLayer and theAction are passed ByRef but are only read here.
    ''' </summary>
    Public Sub Recorder(ByRef theLayer As String, ByRef theAction As String)
        MsgBox("In recorder")
        ' This function writes to a stats table that tracks each addition of a layer
        Dim myThisFeatureWorkspaceStats As IFeatureWorkspace
        Dim thePatronIndex As Integer
        Dim theActionIndex As Integer
        Dim theLayerIndex As Integer
        Dim theLOG_DAY As Integer
        Dim theLOG_DATE As Integer
        Dim theLOG_MONTH As Integer
        Dim theLOG_YEAR As Integer
        Dim theLOG_HOUR As Integer
        Dim theLOG_MINUTE As Integer
        Dim myTableCursor As ICursor
        Dim myQueryDefStats As IQueryDef
        Dim myRowBufferStats As IRowBuffer
        Dim myTable As ITable
        Dim tmpTheDayOfWeek As String
        Dim tmpTheDateShortInteger As Short
        Dim tmpTheLOG_YEARShortInteger As Short
        Dim tmpTheLOG_MINUTEShortInteger As Short
        Dim tmpTheLOG_MONTHShortInteger As Short
        Dim tmpTheLOG_HOURShortInteger As Short

        If GlobalVars.FormfrmBasic Is Nothing Then GlobalVars.FormfrmBasic = New FrmBasic
        myThisFeatureWorkspaceStats = GlobalVars.openSDEWorkspaceGIS_STATS
        myQueryDefStats = myThisFeatureWorkspaceStats.CreateQueryDef
        With myQueryDefStats
            .SubFields = "*"
            .Tables = "GIS_STATS.ARCMAP_STATS"
        End With
        ' The table is opened by its qualified name on the shared stats workspace. Insert(True)
        ' returns a buffered insert cursor, and a single row buffer is reused for the row.
        myTable = myThisFeatureWorkspaceStats.OpenTable("GIS_STATS.ARCMAP_STATS")
        myTableCursor = myTable.Insert(True)
        myRowBufferStats = myTable.CreateRowBuffer
        ' FindField returns -1 for a field name it cannot find, so each of these columns must
        ' exist in the table for the Value assignments below to succeed.
        thePatronIndex = myRowBufferStats.Fields.FindField("PATRON")
        theActionIndex = myRowBufferStats.Fields.FindField("ACTION_PERFORMED")
        theLayerIndex = myRowBufferStats.Fields.FindField("LAYER_NAME")
        theLOG_DAY = myRowBufferStats.Fields.FindField("LOG_DAY")
        theLOG_DATE = myRowBufferStats.Fields.FindField("LOG_DATE")
        theLOG_MONTH = myRowBufferStats.Fields.FindField("LOG_MONTH")
        theLOG_YEAR = myRowBufferStats.Fields.FindField("LOG_YEAR")
        theLOG_HOUR = myRowBufferStats.Fields.FindField("LOG_HOUR")
        theLOG_MINUTE = myRowBufferStats.Fields.FindField("LOG_MINUTE")

        ' The login form is created if it is missing, so its username text can be read. A newly
        ' made form supplies whatever that field holds by default.
        If GlobalVars.FormfrmLogin Is Nothing Then GlobalVars.FormfrmLogin = New frmLogin

        myRowBufferStats.Value(thePatronIndex) = GlobalVars.FormfrmLogin.theUsernameTxt

        myRowBufferStats.Value(theActionIndex) = theAction

        myRowBufferStats.Value(theLayerIndex) = theLayer

        ' "dddd" gives the full weekday name in the current culture. The other parts are numbers
        ' taken from today's date and the current time of day.
        tmpTheDayOfWeek = Format(Today, "dddd")
        tmpTheDateShortInteger = DateAndTime.Day(Today)
        tmpTheLOG_MONTHShortInteger = Month(Today)
        ' Format returns the four-digit year as a string, which is then converted implicitly to
        ' Short.
        tmpTheLOG_YEARShortInteger = Format(Today, "yyyy")
        tmpTheLOG_HOURShortInteger = Hour(TimeOfDay)
        tmpTheLOG_MINUTEShortInteger = Minute(TimeOfDay)


        myRowBufferStats.Value(theLOG_DAY) = tmpTheDayOfWeek
        myRowBufferStats.Value(theLOG_DATE) = tmpTheDateShortInteger
        myRowBufferStats.Value(theLOG_MONTH) = tmpTheLOG_MONTHShortInteger
        myRowBufferStats.Value(theLOG_YEAR) = tmpTheLOG_YEARShortInteger
        myRowBufferStats.Value(theLOG_HOUR) = tmpTheLOG_HOURShortInteger
        myRowBufferStats.Value(theLOG_MINUTE) = tmpTheLOG_MINUTEShortInteger

        MsgBox(1)
        ' All nine fields are set before the single InsertRow call, so each call to Recorder adds
        ' exactly one row.
        myTableCursor.InsertRow(myRowBufferStats)
        MsgBox(2)
        myTable = Nothing
        myRowBufferStats = Nothing
        myThisFeatureWorkspaceStats = Nothing

    End Sub


    Private Sub dgvSearchResults_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellContentClick
        ' Clicking a cell clears TopMost, just as the button handlers do.
        TopMost = False
    End Sub
    Private Sub flxResults_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdAddToMAp_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddToMAp.Resize
        TopMost = False
    End Sub

    Private Sub frmResults_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The grid fills the form minus a 48-pixel width margin and a 145-pixel height margin, and
        ' the buttons sit 80 pixels above the bottom. For a form of 752 by 600, the grid becomes
        ' 704 by 455 and the buttons get Top = 520.
        Dim newHeight As Integer = Me.Height - 145
        Dim newWidth As Integer = Me.Width - 48

        dgvSearchResults.Size = New System.Drawing.Size(newWidth, newHeight)
        cmdAddToMAp.Top = Me.Height - 80
        cmdViewMetadata.Top = Me.Height - 80
        cmdSearchAgain.Top = Me.Height - 80
        cmdSpatialSearch.Top = Me.Height - 80

        ' Widths below 752 are forced up to 752. That assignment raises Resize again, and the
        ' nested call resizes the grid to the corrected width.
        If Me.Width > 752 Then
            'do nothing
        Else
            Me.Width = 752
        End If

        TopMost = False
    End Sub


End Class
