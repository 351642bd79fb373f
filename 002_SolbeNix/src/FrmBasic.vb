' A search dialog for a catalog of metadata. The user picks a search type, enters text or picks a
' publisher or geometry, and clsLoadResultsTable runs the query; FormFrmResults shows the results.
' Search and browse write LastBasicText, LastBasicType and LastSearchMethod. Activated reads the
' first two back and rebuilds the publisher list from the database through
' GlobalVars.openSDEWorkspace. A user close only hides the form, so the same instance and its
' remembered state last between uses, while the two change handlers decide which input controls
' are shown and where the geometry combo sits.
Imports gardaLor
Imports ESRI.ArcGIS.ADF
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.System
Imports ESRI.ArcGIS.Carto
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports ESRI.ArcGIS.Geoprocessor
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.DataSourcesGDB
Public Class FrmBasic
  Public openSDEWorkspace As IWorkspace
  Public openSDEWorkspaceGIS_STATS As IWorkspace
  Public openSDERasterWorkspace As IRasterWorkspaceEx
  Public AnySearchResults As Boolean
  Public TheLayerCount As Short
  ''' <summary>
  ''' Set to "Basic" by both the search and the browse button.
  ''' </summary>
  Public LastSearchMethod As String
  ''' <summary>
  ''' SelectedIndex of cboSearchType from the last search or browse, put back by Activated. A Short
  ''' starts at 0, so the first activation selects the first search type.
  ''' </summary>
  Public LastBasicType As Short
  ''' <summary>
  ''' Raw search text from the last search or browse, copied back into txtSearchText each time the
  ''' form is activated.
  ''' </summary>
  Public LastBasicText As String
  Public LastSearchType As Short
  Public CensusState As String

  ''' <summary>
  ''' Records a statistics entry and logs the request, validates year searches, rejects empty text,
  ''' stores the Last* state, then runs the query with the value taken from whichever control
  ''' matches the search type. The results form replaces this one only when the query returns True.
  ''' </summary>
  Private Sub btnSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSearch.Click
    On Error GoTo ErrorHandler
    Dim result As Boolean
    Dim strSearchDetailText As String
    Dim myLoadResultsTable As clsLoadResultsTable
    Dim myStats As New clsLoadResultsTable
    Dim retries440 As Integer
    ' An indeterminate state counts as not checked.
    If chkUseSpatialSearch.CheckState = CheckState.Checked Then
        strSearchDetailText = Me.txtSearchText.Text & ", " & Me.cboSearchType.Text & ", Spatial Search Enabled"
    Else
        strSearchDetailText = Me.txtSearchText.Text & ", " & Me.cboSearchType.Text
    End If
    Dim statsResult As Boolean
    ' Stats are written before any validation, so searches later rejected for a bad year or empty
    ' text are still counted.
    statsResult = myStats.Stats_Recorder("Search", " ", strSearchDetailText)
    ' The message log form is created on first use and reused after that.
    If FormfrmMessageLog Is Nothing Then
      FormfrmMessageLog = New frmMessageLog
    End If
    FormfrmMessageLog.Log("Search Type: '" & Me.cboSearchType.Text & "', Search Text: '" & Me.txtSearchText.Text & "'", True)

    ' Both year types share the same IsYear check; a failure exits before the Last* fields are
    ' touched, so Activated keeps showing the previous search.
    Select Case Me.cboSearchType.Text
      Case Is = "Content Year"
        If Not IsYear(Me.txtSearchText.Text) Then
            MsgBox("Please enter a valid year in YYYY format.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error: Invalid Year")
            Exit Sub
        End If
      Case Is = "Publication Year"
        If Not IsYear(Me.txtSearchText.Text) Then
            MsgBox("Please enter a valid year in YYYY format.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error: Invalid Year")
            Exit Sub
        End If
    End Select
    'If there is no search text, and user has not chosen "geometry" or "publisher", show an error message
    If Trim(Me.txtSearchText.Text) = "" And Me.cboSearchType.Text <> "Geometry" And Me.cboSearchType.Text <> "Publisher" Then
      MsgBox("Please enter text to search for", vbExclamation, "Warning: no text was entered")
    Else
      ' Only searches that pass validation reach this branch and update the remembered state.
      LastBasicText = Me.txtSearchText.Text
      LastBasicType = Me.cboSearchType.SelectedIndex
      LastSearchMethod = "Basic"
      myLoadResultsTable = New clsLoadResultsTable
      ' Geometry and Publisher read their value from their combo boxes, because the type change
      ' handler hides the text box for those two types; every other type sends the typed text. The
      ' CheckState values of both checkboxes are passed through unchanged.
      Select Case Me.cboSearchType.Text
        Case Is = "Geometry"
          result = myLoadResultsTable.RunBasicQuery(Me.cboSearchType.Text, Me.cboGeometryChoices.Text, Me.chkUseGeometryToo.CheckState, Me.chkUseSpatialSearch.CheckState, False)
        Case Is = "Publisher"
          result = myLoadResultsTable.RunBasicQuery(Me.cboSearchType.Text, Me.cboPublisherChoices.Text, Me.chkUseGeometryToo.CheckState, Me.chkUseSpatialSearch.CheckState, False)
        Case Else
          result = myLoadResultsTable.RunBasicQuery(Me.cboSearchType.Text, Me.txtSearchText.Text, Me.chkUseGeometryToo.CheckState, Me.chkUseSpatialSearch.CheckState, False)
      End Select
    End If
    'only show the form if there were results
    If result Then
      Me.Hide()
      FormFrmResults.TopMost = True
      FormFrmResults.Show()
    End If
    Exit Sub
ErrorHandler:
    ' Resume re-runs the statement that raised error 440, up to three times; a lasting 440 is
    ' reported like any other error.
    If Err.Number = 440 And retries440 < 3 Then
      retries440 += 1
      Resume
    End If
    ' Reports the error with the line number from Erl, so the numbered lines in this method are
    ' what identify the failing step.
    HandleError(True, "FrmBasic.Search  " & GetErrorLineNumberString(Erl()), Err.Number, Err.Source, Err.Description, 4, 0, 0, 0, 0)
  End Sub
  ''' <summary>
  ''' Records a "Browse all data" statistic, then loads the results table from the whole metadata
  ''' view with an empty second argument and shows the results form. The Boolean from
  ''' LoadResultsTable is not checked, so the results form is shown whatever it returns. Any
  ''' exception is shown in a message box that names HelpEmail.
  ''' </summary>
  Private Sub btnBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBrowse.Click
    Try
      ' Browse stores the same Last* state as a search, so the next activation restores the
      ' current text and type.
      Me.LastBasicText = Me.txtSearchText.Text
      Me.LastBasicType = Me.cboSearchType.SelectedIndex
      Me.LastSearchMethod = "Basic"
      Dim result As Boolean
      Dim myStats As clsLoadResultsTable = New clsLoadResultsTable
      result = myStats.Stats_Recorder("Browse all data", " ", " ")
      Dim myLoadResultsTable As New clsLoadResultsTable
      result = myLoadResultsTable.LoadResultsTable("SDE_DATA.sds_metadata_vector_raster_mv m", "")
      Me.Hide()
      ' FormFrmResults is created here if it does not exist yet before it is shown.
      If FormFrmResults Is Nothing Then
        FormFrmResults = New frmResults
      End If
      FormFrmResults.TopMost = True
      FormFrmResults.Show()
    Catch ex As Exception
      MsgBox(ex.ToString, MsgBoxStyle.Critical, "Contact " & HelpEmail & " with error")
    End Try
  End Sub
  Private Sub btnAdvancedSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAdvancedSearch.Click
  End Sub
  Private Sub FrmBasic_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
    On Error GoTo ErrorHandler
    ' Activated fires each time the form regains focus. The publisher list is rebuilt from the
    ' database and the search text of the last search is put back every time.
    Me.cboPublisherChoices.Items.Clear()
    Me.txtSearchText.Text = Me.LastBasicText
    Dim pFWorkspace As IFeatureWorkspace
    ' The query runs against the workspace in GlobalVars, not the openSDEWorkspace field declared
    ' on this form.
    pFWorkspace = CType(GlobalVars.openSDEWorkspace, IFeatureWorkspace)
    Dim pQueryDef As IQueryDef
    ' A query definition on the feature workspace that selects the Publisher column of every row
    ' where it is not null; the rows are read in cursor order.
    pQueryDef = pFWorkspace.CreateQueryDef
    With pQueryDef
      .SubFields = "Publisher"
      .Tables = "SDE_DATA.SDS_PUBLISHERS_MV"
      .WhereClause = "Publisher is not null"
    End With
    Dim pCursor As ICursor
    pCursor = pQueryDef.Evaluate
    Dim pRow As IRow
    Dim value As Object
    pRow = pCursor.NextRow
    Do Until pRow Is Nothing
      value = pRow.Value(0)
      ' Nulls are already excluded by the where clause, and this skips empty strings. No duplicate
      ' check is made, so each returned row adds one item.
      If value <> "" Then
        Me.cboPublisherChoices.Items.Add(value)
      End If
      pRow = pCursor.NextRow
    Loop
    ' Restoring the index raises SelectedIndexChanged only if the index actually changes. The
    ' explicit hide below covers the case where it does not, because the publisher list was just
    ' refilled.
    Me.cboSearchType.SelectedIndex = Me.LastBasicType
    If Me.cboSearchType.Text <> "Publisher" Then
      Me.cboPublisherChoices.Enabled = False
      Me.cboPublisherChoices.Visible = False
    End If
    Exit Sub
ErrorHandler:
    ' Errors from the query or the cursor, including a missing workspace, end up here with the
    ' failing line number.
    HandleError(True, "FrmBasic.Activate  " & GetErrorLineNumberString(Erl()), Err.Number, Err.Source, Err.Description, 4, 0, 0, 0, 0)
  End Sub
  Private Sub FrmBasic_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    ' Passes the window handle as a 32-bit integer to DeleteSizeFromControlMenu.
    DeleteSizeFromControlMenu(Me.Handle.ToInt32())
  End Sub
  ''' <summary>
  ''' A close by the user is turned into a hide, so the instance and its Last* fields survive for
  ''' the next Show. Closes for any other reason, such as the application exiting, go ahead as
  ''' normal.
  ''' </summary>
  Private Sub FrmBasic_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Dim Cancel As Boolean = eventArgs.Cancel
    Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
    If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
      Cancel = True
      Me.Hide()
    End If
    eventArgs.Cancel = Cancel
  End Sub
  ''' <summary>
  ''' Records a "Help" statistic for this form, then opens the help page through ShellOpenFile; the
  ''' returned code is not used.
  ''' </summary>
  Private Sub btnHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnHelp.Click
    Dim myStats As clsLoadResultsTable = New clsLoadResultsTable
    Dim lResult As Integer
    Dim statsResult As Boolean
    statsResult = myStats.Stats_Recorder("Help", " ", "Search Form")
    lResult = ShellOpenFile("http://gis.example/data/repository/geodatahelp.html")
  End Sub
  Private Sub btnExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnExit.Click
    ' Hides rather than closes, the same as a user close handled in FormClosing.
    Me.Hide()
  End Sub
  Private Sub cboSearchType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSearchType.SelectedIndexChanged
    Select Case Me.cboSearchType.Text
      'The selection made includes searching for specified text, so we need to enable the search text box
      'as well as the fields needed to search
      'and create any other adjustments to make for different search types
      Case Is = "Keyword"
        ' Keyword and Title show the any/all combo and the text box. In both, the geometry combo
        ' is parked at 8800,1680 and hidden unless "use geometry too" is checked.
        Me.lblExample.Text = "Example: cambridge historical (accepts multiple search terms)"
        Me.lblSearchFor.Text = "Search for:"
        Me.cboSeachAnyAll.Enabled = True
        Me.cboSeachAnyAll.Visible = True
        Me.cboGeometryChoices.Visible = False
        Me.cboGeometryChoices.Enabled = False
        Me.cboPublisherChoices.Enabled = False
        Me.cboPublisherChoices.Visible = False
        Me.txtSearchText.Visible = True
        Me.txtSearchText.Enabled = True
        Me.cboGeometryChoices.Left = 8800
        Me.cboGeometryChoices.Top = 1680
        Me.lblUseGeometryToo.Enabled = True
        Me.lblUseGeometryToo.Visible = True
        Me.chkUseGeometryToo.Enabled = True
        Me.chkUseGeometryToo.Visible = True
        ' Repeats the checked branch of chkUseGeometryToo_CheckedChanged, so switching type keeps
        ' the geometry combo consistent with a box that was already ticked.
        If Me.chkUseGeometryToo.CheckState = CheckState.Checked Then
          Me.cboGeometryChoices.Left = 592
          Me.cboGeometryChoices.Top = 142
          Me.cboGeometryChoices.Visible = True
          Me.cboGeometryChoices.Enabled = True
        End If
      Case Is = "Title"
        Me.lblExample.Text = "Example: Lawrence Floodplain (accepts multiple search terms)"
        Me.lblSearchFor.Text = "Search for:"
        Me.cboSeachAnyAll.Enabled = True
        Me.cboSeachAnyAll.Visible = True
        Me.cboGeometryChoices.Visible = False
        Me.cboGeometryChoices.Enabled = False
        Me.cboPublisherChoices.Enabled = False
        Me.cboPublisherChoices.Visible = False
        Me.txtSearchText.Visible = True
        Me.txtSearchText.Enabled = True
        Me.cboGeometryChoices.Left = 8800
        Me.cboGeometryChoices.Top = 1680
        Me.lblUseGeometryToo.Enabled = True
        Me.lblUseGeometryToo.Visible = True
        Me.chkUseGeometryToo.Enabled = True
        Me.chkUseGeometryToo.Visible = True
        If Me.chkUseGeometryToo.CheckState = CheckState.Checked Then
          Me.cboGeometryChoices.Left = 592
          Me.cboGeometryChoices.Top = 142
          Me.cboGeometryChoices.Visible = True
          Me.cboGeometryChoices.Enabled = True
        End If
      Case Is = "Publisher"
        Me.lblExample.Text = " "
        Me.cboPublisherChoices.Enabled = True
        Me.cboPublisherChoices.Visible = True
        ' The text box is hidden for Publisher, so the value searched is whatever
        ' cboPublisherChoices holds; btnSearch also allows an empty value for this type.
        Me.lblSearchFor.Text = "Select a publisher from the dropdown list or enter search term"
        Me.cboSeachAnyAll.Enabled = False
        Me.cboSeachAnyAll.Visible = False
        Me.cboGeometryChoices.Visible = False
        Me.cboGeometryChoices.Enabled = False
        Me.txtSearchText.Visible = False
        Me.txtSearchText.Enabled = False
        Me.cboGeometryChoices.Left = 8800
        Me.cboGeometryChoices.Top = 1680
        Me.lblUseGeometryToo.Enabled = True
        Me.lblUseGeometryToo.Visible = True
        Me.chkUseGeometryToo.Enabled = True
        Me.chkUseGeometryToo.Visible = True
        If Me.chkUseGeometryToo.CheckState = CheckState.Checked Then
          Me.cboGeometryChoices.Left = 592
          Me.cboGeometryChoices.Top = 142
          Me.cboGeometryChoices.Visible = True
          Me.cboGeometryChoices.Enabled = True
        End If
      Case Is = "Catalog Name"
        Me.lblExample.Text = "Example: us_ma_camb*"
        Me.lblSearchFor.Text = "Search for:"
        ' Catalog Name disables the any/all combo but does not change its Visible state, so it
        ' stays visible after Keyword or Title.
        Me.cboSeachAnyAll.Enabled = False
        Me.cboGeometryChoices.Visible = False
        Me.cboGeometryChoices.Enabled = False
        Me.cboPublisherChoices.Enabled = False
        Me.cboPublisherChoices.Visible = False
        Me.txtSearchText.Visible = True
        Me.txtSearchText.Enabled = True
        Me.cboGeometryChoices.Left = 8800
        Me.cboGeometryChoices.Top = 1680
        Me.lblUseGeometryToo.Enabled = True
        Me.lblUseGeometryToo.Visible = True
        Me.chkUseGeometryToo.Enabled = True
        Me.chkUseGeometryToo.Visible = True
        If Me.chkUseGeometryToo.CheckState = CheckState.Checked Then
          Me.cboGeometryChoices.Left = 592
          Me.cboGeometryChoices.Top = 142
          Me.cboGeometryChoices.Visible = True
          Me.cboGeometryChoices.Enabled = True
        End If
      Case Is = "Content Year"
        Me.lblExample.Text = "Example: 1991"
        Me.lblSearchFor.Text = "Search for:"
        Me.cboSeachAnyAll.Enabled = False
        Me.cboSeachAnyAll.Visible = False
        Me.cboGeometryChoices.Visible = False
        Me.cboGeometryChoices.Enabled = False
        Me.cboPublisherChoices.Enabled = False
        Me.cboPublisherChoices.Visible = False
        Me.txtSearchText.Visible = True
        Me.txtSearchText.Enabled = True
        Me.cboGeometryChoices.Left = 8800
        Me.cboGeometryChoices.Top = 1680
        Me.lblUseGeometryToo.Enabled = True
        Me.lblUseGeometryToo.Visible = True
        Me.chkUseGeometryToo.Enabled = True
        Me.chkUseGeometryToo.Visible = True
        If Me.chkUseGeometryToo.CheckState = CheckState.Checked Then
          Me.cboGeometryChoices.Left = 592
          Me.cboGeometryChoices.Top = 142
          Me.cboGeometryChoices.Visible = True
          Me.cboGeometryChoices.Enabled = True
        End If
      Case Is = "Publication Year"
        Me.lblExample.Text = "Example: 2000"
        Me.lblSearchFor.Text = "Search for:"
        Me.cboSeachAnyAll.Enabled = False
        Me.cboSeachAnyAll.Visible = False
        Me.cboGeometryChoices.Visible = False
        Me.cboGeometryChoices.Enabled = False
        Me.cboPublisherChoices.Enabled = False
        Me.cboPublisherChoices.Visible = False
        Me.txtSearchText.Visible = True
        Me.txtSearchText.Enabled = True
        Me.cboGeometryChoices.Left = 8800
        Me.cboGeometryChoices.Top = 1680
        Me.lblUseGeometryToo.Enabled = True
        Me.lblUseGeometryToo.Visible = True
        Me.chkUseGeometryToo.Enabled = True
        Me.chkUseGeometryToo.Visible = True
        If Me.chkUseGeometryToo.CheckState = CheckState.Checked Then
          Me.cboGeometryChoices.Left = 592
          Me.cboGeometryChoices.Top = 142
          Me.cboGeometryChoices.Visible = True
          Me.cboGeometryChoices.Enabled = True
        End If
      ' Geometry makes the geometry combo the main input at 176,48 and hides the "use geometry
      ' too" checkbox and its label, since a second geometry filter would not apply. btnSearch
      ' then accepts an empty text box.
      Case Is = "Geometry"
        Me.lblExample.Text = " "
        Me.lblSearchFor.Text = "Search for:"
        Me.cboSeachAnyAll.Enabled = False
        Me.cboSeachAnyAll.Visible = False
        Me.cboGeometryChoices.Visible = True
        Me.cboGeometryChoices.Enabled = True
        Me.cboPublisherChoices.Enabled = False
        Me.cboPublisherChoices.Visible = False
        Me.txtSearchText.Visible = False
        Me.txtSearchText.Enabled = False
        Me.cboGeometryChoices.Left = 176
        Me.cboGeometryChoices.Top = 48
        Me.lblUseGeometryToo.Enabled = False
        Me.lblUseGeometryToo.Visible = False
        Me.chkUseGeometryToo.Enabled = False
        Me.chkUseGeometryToo.Visible = False
      ' An unknown type only clears the example label; every other control keeps the state set by
      ' the previous type.
      Case Else
        Me.lblExample.Text = ""
    End Select
  End Sub
  ''' <summary>
  ''' When checked, the geometry combo is moved to 592,142 and enabled. When unchecked, it goes back
  ''' to 176,48, the same spot the Geometry type uses, and is hidden. The type handler repeats the
  ''' checked branch when the search type changes.
  ''' </summary>
  Private Sub chkUseGeometryToo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseGeometryToo.CheckedChanged
    If chkUseGeometryToo.CheckState = CheckState.Checked Then
      Me.cboGeometryChoices.Left = 592
      Me.cboGeometryChoices.Top = 142
      Me.cboGeometryChoices.Visible = True
      Me.cboGeometryChoices.Enabled = True
    Else
      Me.cboGeometryChoices.Left = 176
      Me.cboGeometryChoices.Top = 48
      Me.cboGeometryChoices.Visible = False
      Me.cboGeometryChoices.Enabled = False
    End If
  End Sub
End Class
