Imports System.Windows.Forms

Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry


''' <summary>
''' COM ProgId under which this class is registered, so the add-in can create it by name.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLoadResultsTable_NET.clsLoadResultsTable")>
Public Class clsLoadResultsTable

    Public Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Int32, ByVal nIndex As Int32, ByVal dwNewLong As Int32) As Int32

    ''' <summary>
    ''' Runs one query and fills the results grid. theTables becomes the FROM list and myQueryString
    ''' the WHERE clause. Returns True only when at least one non-map row was listed.
    ''' openSDEWorkspace must be set before this is called.
    ''' </summary>
    Public Function LoadResultsTable(ByVal theTables As String, ByVal myQueryString As String) As Boolean
        'define generic variables that do not need changing as programs differ
        'define variables that may need to be changed depending on the definition of the particular table 

        If openSDEWorkspace Is Nothing Then
            MsgBox("Internal Error: FrmBasic.openSDEWorkspace is not defined.", MsgBoxStyle.Exclamation, "Error in clsLoadResultsTable.LoadResultsTable")
            Return False
        End If

        ' The column order here fixes the indexes read below: 0 title, 1 catalog_name, 2
        ' geometry_type, 3 filesize. Every table or inline view passed in must expose these under
        ' the alias m.
        Dim theColumns As String = "distinct m.title, m.catalog_name, m.geometry_type, m.filesize"
        Dim theFromTable As String = theTables
        Dim searchTextN As String = ""
        Dim searchColumn As String = "title"
        Dim whereClause As String = myQueryString
        Dim orderByColumn As String = "m.Title"
        Dim MySQLResults As String = "MySQLResults"

        Dim pQueryDef As IQueryDef
        pQueryDef = CType(openSDEWorkspace, IFeatureWorkspace).CreateQueryDef()

        If FormfrmMessageLog Is Nothing Then FormfrmMessageLog = New frmMessageLog
        With pQueryDef
            .SubFields = theColumns
            .Tables = theFromTable
            ' An empty where clause adds no filter of its own. The inline-view callers rely on
            ' this, because their view already holds all the search conditions.
            .WhereClause = whereClause
            ' Logged before Evaluate so the exact SQL is on record even when the database rejects
            ' it.
            FormfrmMessageLog.Log("In LoadResultsTable:" & vbCrLf & _
                "Tables:" & vbCrLf & .Tables & vbCrLf & "WhereClause:" & vbCrLf & .WhereClause, True)

        End With

        'execute sql statement
        Dim pCursor As ICursor
        ' This handler covers only Evaluate, so database errors get the SQL-specific message.
        ' Everything after it falls to MyError1.
        On Error GoTo MySQLError
        pCursor = pQueryDef.Evaluate()

        On Error GoTo MyError1
        If pCursor Is Nothing Then
            MsgBox("No cursor returned", MsgBoxStyle.Exclamation, "SQL Error")
            ' Nothing in a Boolean function returns False, the same as the other failure paths.
            Return Nothing
        End If

        'display results on screen
        Dim vRow As IRow
        Dim TheString As String()
        vRow = pCursor.NextRow()

        If FormFrmResults Is Nothing Then FormFrmResults = New frmResults

        Dim rowCount As Integer = 0
        ' Cleared before the loop so results from an earlier search never mix with this one.
        FormFrmResults.dgvSearchResults.Rows.Clear()

        ' Rows whose geometry_type is "map" are neither shown nor counted. The layer count and the
        ' return value therefore reflect only non-map rows.
        While Not vRow Is Nothing
            If CStr(vRow.Value(2)) <> "map" Then ' ignore maps for certain
                TheString = New String() {CStr(vRow.Value(0)), CStr(vRow.Value(1)), CStr(vRow.Value(2)), CStr(vRow.Value(3))}
                FormFrmResults.dgvSearchResults.Rows.Add(TheString)
                rowCount += 1
            End If
            vRow = pCursor.NextRow()
        End While

        FormFrmResults.dgvSearchResults.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        FormFrmResults.dgvSearchResults.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        FormFrmResults.dgvSearchResults.Sort(FormFrmResults.dgvSearchResults.Columns(2), System.ComponentModel.ListSortDirection.Ascending)

        ' This sort runs last, so the grid ends up ordered by title (column 0).
        FormFrmResults.dgvSearchResults.Sort(FormFrmResults.dgvSearchResults.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        ' Mono's DataGridView has no EditingPanel (NotImplementedException): under Mono this line is
        ' passed over; elsewhere it disables the grid's editing panel.
        On Error Resume Next
        FormFrmResults.dgvSearchResults.EditingPanel.Enabled = False
        On Error GoTo MyError1

        ' Global count read by other parts of the add-in; for example, 12 kept rows show as "(12
        ' layers were found)".
        TheLayerCount = rowCount

        FormFrmResults.txtLayerCount.Text = "(" & TheLayerCount & " layers were found)"

        If rowCount < 1 Then
            Return False
        Else
            Return True
        End If

MyError1:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error in clsLoadResultsTable.LoadResultsTable")
        Return False

' Each "[" in the database message starts a new line, so a long error splits into readable parts,
' followed by the error number.
MySQLError:
        Dim theMessage As String
        theMessage = (Replace(Err.Description, "[", vbCrLf & "[")) _
                    & vbCrLf & "Error Number: " & Err.Number

        MsgBox(theMessage, MsgBoxStyle.Exclamation, "SQL Error")
        Return False

End Function

    ''' <summary>
    ''' Builds one sub-query for a single search term. The declared return type is Object: it
    ''' returns a SQL String on success, or a Short code on failure (1 for empty text, 2 for an
    ''' invalid year, 3 for an unknown search type). Callers tell the two apart with TypeName.
    ''' </summary>
    Public Function CreateSQLQuery(ByRef SearchType As String, ByRef SearchText As String, ByRef UseGeometryToo As Boolean)
        Dim TheColumns As String = ""
        Dim TheSQLStatement As String
        If FormfrmBasic Is Nothing Then FormfrmBasic = New FrmBasic

        ' This fragment ends in " and " so it can sit directly before each branch's join
        ' condition. Quotes in the combo text are doubled to keep the literal closed.
        If UseGeometryToo Then TheColumns = " m.Geometry_Type = '" & Replace(FormfrmBasic.cboGeometryChoices.Text, "'", "''") & "' and "

        ' Remove extra white spaces
        Dim LimitedSearchText As String = StripExtraWhiteSpace(SearchText)

        ' Check for 0 length strings
        If Len(LimitedSearchText) = 0 Then
            ' Search text that is empty after trimming gives code 1 instead of a query.
            Return 1S
        End If

        ' Substitute * for % and ! for _
        LimitedSearchText = SubstituteSQLWildcards(LimitedSearchText)

        '  Escape single quote -- is relevant to last names like O'Brien
        LimitedSearchText = Replace(LimitedSearchText, "'", "''")

        '  Convert string to uppercase
        LimitedSearchText = UCase(LimitedSearchText)

        ' Each branch selects exactly title, catalog_name and geometry_type. INTERSECT/UNION/MINUS
        ' in CombineQueries and the tuple in QueryToWhereClause both depend on these three columns
        ' in this order.
        Dim SearchCriteria As String = ""

        TheSQLStatement = "  SELECT DISTINCT m.title, m.catalog_name " & vbCrLf & _
                          "    FROM sde_data.sds_metadata_vector_raster_mv m where" & TheColumns & vbCrLf
        Select Case SearchType

            ' Title and Publisher wrap the term in % so it matches anywhere. For example, "roads"
            ' becomes LIKE '%ROADS%'. Catalog Name, Geometry, Subject and Place match the whole
            ' value unless the user types wildcards.
            Case "Title"

                SearchCriteria = "  ((SELECT m.title, m.catalog_name, m.geometry_type" & vbCrLf & _
                                 "    FROM sde_data.sds_metadata_vector_raster_mv m, sde_data.sds_theme_keywords_merge_mv t" & vbCrLf & _
                                 "   WHERE " & TheColumns & " m.MASTER_ID = t.MASTER_ID" & vbCrLf & _
                                 " and UPPER(m.title) LIKE '%" & LimitedSearchText & "%' ESCAPE '\'))"

            Case "Catalog Name"

                SearchCriteria = "  ((SELECT m.title, m.catalog_name, m.geometry_type" & vbCrLf & _
                                "    FROM sde_data.sds_metadata_vector_raster_mv m, sde_data.sds_theme_keywords_merge_mv t" & vbCrLf & _
                                "   WHERE " & TheColumns & " m.MASTER_ID = t.MASTER_ID" & vbCrLf & _
                                " and UPPER(m.catalog_name) LIKE '" & LimitedSearchText & "' ESCAPE '\'))"

            Case "Publisher"

                SearchCriteria = "  ((SELECT m.title, m.catalog_name, m.geometry_type" & vbCrLf & _
                                "    FROM sde_data.sds_metadata_vector_raster_mv m, sde_data.sds_theme_keywords_merge_mv t" & vbCrLf & _
                                "   WHERE " & TheColumns & " m.MASTER_ID = t.MASTER_ID" & vbCrLf & _
                                " and UPPER(m.publisher) LIKE '%" & LimitedSearchText & "%' ESCAPE '\'))"

            Case "Geometry"

                SearchCriteria = "  ((SELECT m.title, m.catalog_name, m.geometry_type" & vbCrLf & _
                                "    FROM sde_data.sds_metadata_vector_raster_mv m, sde_data.sds_theme_keywords_merge_mv t" & vbCrLf & _
                                "   WHERE " & TheColumns & " m.MASTER_ID = t.MASTER_ID" & vbCrLf & _
                                "and UPPER(m.geometry_type) LIKE '" & LimitedSearchText & "' ESCAPE '\'))"

            ' Year searches use the raw SearchText, not the cleaned text. IsYear must accept it
            ' first, so only a valid year reaches the TO_DATE literal.
            Case "Content Year"

                If IsYear(SearchText) = False Then
                    MsgBox("Please enter a valid year in YYYY format.", MsgBoxStyle.Exclamation, _
                        "Error: Invalid Year")
                    Return 2S 'return to main form to pick up text
                End If

                ' Content Year keeps only layers whose whole content range, from start date to end
                ' date, lies inside the chosen year.
                SearchCriteria = "  ((SELECT m.title, m.catalog_name, m.geometry_type" & vbCrLf & _
                                "    FROM sde_data.sds_metadata_vector_raster_mv m, sde_data.sds_theme_keywords_merge_mv t" & vbCrLf & _
                                "   WHERE " & TheColumns & " m.MASTER_ID = t.MASTER_ID and " & vbCrLf & _
                                DateByYearQueryClause("m.content_start_date", SearchText, "m.content_end_date") & "))"

            Case "Publication Year"

                If IsYear(SearchText) = False Then
                    MsgBox("Please enter a valid year in YYYY format.", MsgBoxStyle.Exclamation, "Error: Invalid Year")
                    Return 2S 'return to main form to pick up text
                End If

                SearchCriteria = "  ((SELECT m.title, m.catalog_name, m.geometry_type" & vbCrLf & _
                                "    FROM sde_data.sds_metadata_vector_raster_mv m, sde_data.sds_theme_keywords_merge_mv t" & vbCrLf & _
                                "   WHERE " & TheColumns & " m.MASTER_ID = t.MASTER_ID and " & vbCrLf & _
                                DateByYearQueryClause("m.publication_date", SearchText) & "))"

            ' Subject and Place join different keyword tables, t for theme and p for place, so the
            ' join condition names a different alias in each.
            Case "Subject"
                SearchCriteria = "  SELECT DISTINCT m.title, m.catalog_name, m.geometry_type" & vbCrLf & _
                                "    FROM sde_data.sds_metadata_vector_raster_mv m, sde_data.sds_theme_keywords_merge_mv t" & vbCrLf & _
                                "   WHERE " & TheColumns & " m.MASTER_ID = t.MASTER_ID" & vbCrLf & _
                                "     AND UPPER(t.keyword) LIKE '" & LimitedSearchText & "' ESCAPE '\'"

            Case "Place"
                SearchCriteria = "  SELECT DISTINCT m.title, m.catalog_name, m.geometry_type" & vbCrLf & _
                                "    FROM sde_data.sds_metadata_vector_raster_mv m, sde_data.sds_place_keywords_merge_mv p" & vbCrLf & _
                                "   WHERE " & TheColumns & " m.MASTER_ID = p.MASTER_ID" & vbCrLf & _
                                "     AND UPPER(p.keyword) LIKE '" & LimitedSearchText & "' ESCAPE '\'"

            ' Keyword combines theme keywords, place keywords, title and publisher. The outer
            ' UNIONs drop rows that match in more than one of these.
            Case "Keyword"
                SearchCriteria = "  ((SELECT m.title, m.catalog_name, m.geometry_type" & vbCrLf & _
                                "    FROM sde_data.sds_metadata_vector_raster_mv m, sde_data.sds_theme_keywords_merge_mv t" & vbCrLf & _
                                "   WHERE " & TheColumns & " m.MASTER_ID = t.MASTER_ID" & vbCrLf & _
                                "     AND UPPER(t.keyword) LIKE '" & LimitedSearchText & "' ESCAPE '\'" & vbCrLf & _
                                "Union All" & vbCrLf & _
                                "  SELECT DISTINCT m.title, m.catalog_name, m.geometry_type" & vbCrLf & _
                                "    FROM sde_data.sds_metadata_vector_raster_mv m, sde_data.sds_place_keywords_merge_mv p" & vbCrLf & _
                                "   WHERE " & TheColumns & " m.MASTER_ID = p.MASTER_ID" & vbCrLf & _
                                "     AND UPPER(p.keyword) LIKE '" & LimitedSearchText & "' ESCAPE '\'" & vbCrLf & _
                                ") UNION (" & vbCrLf & _
                                "  SELECT DISTINCT m.title, m.catalog_name, m.geometry_type" & vbCrLf & _
                                "    FROM sde_data.sds_metadata_vector_raster_mv m" & vbCrLf & _
                                "   WHERE " & vbCrLf & _
                                "     " & TheColumns & " UPPER(m.title) LIKE '%" & LimitedSearchText & "%' ESCAPE '\'" & vbCrLf & _
                                ") UNION (" & vbCrLf & _
                                "  SELECT DISTINCT m.title, m.catalog_name, m.geometry_type" & vbCrLf & _
                                "    FROM sde_data.sds_metadata_vector_raster_mv m" & vbCrLf & _
                                "   WHERE " & vbCrLf & _
                                "     " & TheColumns & " UPPER(m.publisher) LIKE '%" & LimitedSearchText & "%' ESCAPE '\'))"

            ' Any search type not listed yields code 3 and no query.
            Case Else
                Return 3S 'return to main form to pick up text

        End Select


        ' ---------------------  Create SQL Statement ----------------------
        Return SearchCriteria

    End Function

    ' Function returns portion of a where clause that uses the DateByYearQueryClause to 
    ' return data beetween January 1, 00:00:00 of StartSearchYear and
    '         December 31, 23:59:59 of EndSearchYear
    ' If EndSearchColumn is not specified, set to StartSearchColumn
    ' If EndSearchYear is not specified, set to StartSearchYear

    Private Function DateByYearQueryClause(ByVal StartSearchColumn As String, ByVal StartSearchYear As String, Optional ByVal EndSearchColumn As String = "", Optional ByVal EndSearchYear As String = "") As String
        'trim any trailing or leading spaces
        StartSearchColumn = Trim(StartSearchColumn)
        StartSearchYear = Trim(StartSearchYear)
        EndSearchColumn = Trim(EndSearchColumn)
        EndSearchYear = Trim(EndSearchYear)

        'if arguments are not passed, set them both to the start value.
        If EndSearchColumn = "" Then EndSearchColumn = StartSearchColumn
        If EndSearchYear = "" Then EndSearchYear = StartSearchYear

        ' For example, column m.publication_date and year "2005" give publication_date >=
        ' 01/01/2005 00:00:00 and <= 12/31/2005 23:59:59.
        Return "(" & StartSearchColumn & " >=" & vbCrLf & _
               "         TO_DATE('01/01/" & StartSearchYear & " 00:00:00', 'MM/DD/SYYYY HH24:MI:SS')" & vbCrLf & _
               "     AND " & EndSearchColumn & " <=" & vbCrLf & _
               "         TO_DATE('12/31/" & EndSearchYear & _
                                      " 23:59:59', 'MM/DD/SYYYY HH24:MI:SS'))"

    End Function

    ''' <summary>
    ''' An empty input or an operator other than exactly "AND", "OR" or "AND NOT" (case-sensitive)
    ''' yields "".
    ''' </summary>
    Public Function CombineQueries(ByVal query1 As String, ByVal query2 As String, ByVal conjunction As String) As String
        ' Creates a single SQL statement that combines query1 and query2.
        ' The operator (conjunction) presented to the user 
        ' (for each search box after the first): 
        '                                       AND, OR, AND NOT
        ' If query1 = (stuff1) and query2 = (stuff2)
        '    (stuff1) AND   (stuff2)     becomes (stuff1) INTERSECT (stuff2)
        '    (stuff1) OR    (stuff2)     becomes (stuff1) UNION     (stuff2)
        '    (stuff1) AND NOT (stuff2)   becomes (stuff1) MINUS     (stuff2)


        If Len(query1) = 0 Or Len(query2) = 0 Or Len(conjunction) = 0 Then
            Return ""
        ElseIf conjunction = "AND" Then
            Return "(" & vbCrLf & query1 & vbCrLf & ") INTERSECT (" & vbCrLf & query2 & vbCrLf & ")"
        ElseIf conjunction = "OR" Then
            Return "(" & vbCrLf & query1 & vbCrLf & ") UNION (" & vbCrLf & query2 & vbCrLf & ")"
        ElseIf conjunction = "AND NOT" Then
            Return "(" & vbCrLf & query1 & vbCrLf & ") MINUS (" & vbCrLf & query2 & vbCrLf & ")"
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' The alias m matches the m. prefix on every column LoadResultsTable selects; the view holds
    ''' every catalogue column of the rows the query finds, filesize among them.
    ''' </summary>
    Public Function QueryToInlineView(ByVal query As String) As String
        ' convert query to a form that can be used in a FROM statement.
        ' e.g. query = "Select title, catalog_name, geometry_type from ..." is converted to
        '      (SELECT m.* FROM sde_data.sds_metadata_vector_raster_mv m WHERE (m.title, ...) in (...)) m

        Return "(" & vbCrLf & "SELECT m.* FROM sde_data.sds_metadata_vector_raster_mv m WHERE " & QueryToWhereClause(query) & vbCrLf & ") m"

    End Function

    ''' <summary>
    ''' The tuple must list the same three columns, in the same order, that every CreateSQLQuery
    ''' branch selects.
    ''' </summary>
    Public Function QueryToWhereClause(ByVal query As String) As String
        ' Convert query to a form that can be used in a WHERE clause
        ' e.g. query = "Select id, name from trees where age > 10" is converted to
        '      (id, name) in (select id, name from trees where age > 10)
        Try
            Return "(m.title, m.catalog_name, m.geometry_type) in " & vbCrLf & _
                "(" & vbCrLf & query & vbCrLf & ")"
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Please copy error text and forward to " & HelpEmail)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Splits SearchText on single spaces and builds one sub-query per word. The per-word queries
    ''' are joined with Union when "Any of these terms" is chosen, otherwise with Intersect. For
    ''' example, "roads rivers" with Any gives Select Distinct * from ( q(roads) Union q(rivers) ).
    ''' </summary>
    Public Function RunBasicQuery(ByVal SearchType As String, ByVal SearchText As String, ByVal UseGeometryToo As Boolean, ByVal UseSpatialSearch As Boolean, Optional ByVal UseInlineView As Boolean = True) As Boolean
        Try
            'find values in the LargeTable field that match criteria
            'if there are multiple selections for text search, group them together

            If FormfrmBasic Is Nothing Then FormfrmBasic = New FrmBasic

            Dim theConjunction As String
            ' Any combo text other than this exact phrase means all terms must match.
            If FormfrmBasic.cboSeachAnyAll.Text = "Any of these terms" Then
                theConjunction = "Union"
            Else
                theConjunction = "Intersect"
            End If


            Dim query As Object
            query = ""
            Dim temp() As String
            ' Runs of spaces and leading or trailing spaces give no terms of their own.
            temp = Split(StripExtraWhiteSpace(SearchText), " ")

            For Each QueryText As String In temp
                ' A failure code (not a String) ends the loop and is kept for the check below.
                Dim SqlString = CreateSQLQuery(SearchType, QueryText, UseGeometryToo)
                If TypeName(SqlString) <> "String" Then
                    query = SqlString
                    Exit For
                End If
                If query = "" Then
                    ' The opening "(" here is closed once, after the check below, so the whole
                    ' chain of terms forms a single derived table.
                    query = "Select Distinct * from (" & SqlString
                    '"Select distinct * from (" and ")" added to make this if . . . then . . . else work for both first and subsequent search terms
                Else
                    query = query & vbCrLf & theConjunction & vbCrLf & _
                            SqlString
                End If
            Next QueryText

            ' Check for failure: 
            If TypeName(query) <> "String" Then
                MsgBox("Failed to create SQL statement (code = " & query & ")", MsgBoxStyle.Exclamation, "Internal Error")
                Return False
            End If
            query = query + ")"

            ' ---------------------  Send Statement to Database ----------------------
            Dim txtQuery As String
            ' The spatial limit applies only on the where-clause path. The inline-view path
            ' ignores UseSpatialSearch.
            If UseInlineView Then

                txtQuery = QueryToInlineView(query)

                ' Execute the constructed SQL statement with the above substituted values
                ' Return string and %TheLayerCount% as global variable
                RunBasicQuery = LoadResultsTable(txtQuery, "")

            Else
                Dim txtWhere As String
                txtWhere = QueryToWhereClause(query)

                ' Execute the constructed SQL statement with the above substituted values
                ' Return string and %TheLayerCount% as global variable
                If UseSpatialSearch Then
                    ' AddSpatialSearch returns " 1 = 1" for an empty map, which keeps this "and"
                    ' valid with no spatial limit.
                    RunBasicQuery = LoadResultsTable("SDE_DATA.sds_metadata_vector_raster_mv m", txtWhere & " and " & AddSpatialSearch)
                Else
                    RunBasicQuery = LoadResultsTable("SDE_DATA.sds_metadata_vector_raster_mv m", txtWhere)
                End If
            End If

            ' --------------------- Success: Display Results ----------------------

            If RunBasicQuery Then
                If FormfrmBasic Is Nothing Then FormfrmBasic = New FrmBasic
                FormfrmBasic.Hide()

                If FormFrmResults Is Nothing Then FormFrmResults = New frmResults

                ' AppRef gives the running ArcMap application. It is created once and kept in
                ' theAppReference for later calls.
                If theAppReference Is Nothing Then
                    Dim pObj As Object
                    pObj = CreateObject("esriFramework.AppRef")
                    theAppReference = pObj
                End If

            Else

                Dim strMsg As String
                strMsg = "No layers were found using the search criteria." & vbCr
                strMsg = strMsg & " " & vbCr
                strMsg = strMsg & "Please broaden your search criteria or use wildcards" & vbCr
                strMsg = strMsg & "if you are unsure of the spelling" & vbCr
                strMsg = strMsg & " " & vbCr
                strMsg = strMsg & "! substitutes for a single letter," & vbCr
                strMsg = strMsg & "* substititutes for multiple letters and can be" & vbCr
                strMsg = strMsg & "at the beginning or end of a word." & vbCr
                MsgBox(strMsg, MsgBoxStyle.Information, "Warning")
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Please copy error text and forward to" & HelpEmail)
        End Try


    End Function

    ''' <summary>
    ''' Searches by the visible map extent alone. Returns the LoadResultsTable result, or False when
    ''' the map is empty or an error occurs.
    ''' </summary>
    Public Function RunMapQuery()
        'This is called when running a Spatial search
        Try
            If theAppReference Is Nothing Then
                Dim pObj As Object
                pObj = CreateObject("esriFramework.AppRef")
                theAppReference = pObj
            End If

            Dim pApp As IApplication
            pApp = theAppReference

            ' get the pointer to the active MXDocument
            Dim pDoc As IMxDocument
            pDoc = pApp.Document

            ' get a reference to the MXD map
            Dim pMap As IMap
            pMap = pDoc.FocusMap

            ' With no layers there is no meaningful extent. Reference layers are added and no
            ' search runs, so the user can zoom and search again.
            If pMap.LayerCount = 0 Then
                MsgBox("You need to have at least one layer in your map before executing a spatial query." & vbCrLf _
                    & "The world countries layer and the United States 'states' layer will be added for reference." & vbCrLf _
                    & "Zoom into your area of interest and try a new spatial search.", MsgBoxStyle.Exclamation, "Warning : no layers present in map")
                Dim theGrabber As New clsGrabbingData
                Dim pass As Boolean = theGrabber.GrabLayer("int_a1ctry_2000", "polygon")
                Dim pass1 As Boolean = theGrabber.GrabLayer("us_a1sta_2000", "polygon")
                Return False
            Else

                'get the extent of the current ActiveView

                Dim xMin = pDoc.ActiveView.Extent.XMin
                Dim xMax = pDoc.ActiveView.Extent.XMax
                Dim yMin = pDoc.ActiveView.Extent.YMin
                Dim yMax = pDoc.ActiveView.Extent.YMax


                Dim pLowerLeft As IPoint
                Dim pUpperRight As IPoint
                pLowerLeft = New PointClass
                pUpperRight = New PointClass

                pLowerLeft.X = xMin
                pLowerLeft.Y = yMin
                pUpperRight.X = xMax
                pUpperRight.Y = yMax


                Dim pSRefFact As ISpatialReferenceFactory
                pSRefFact = New SpatialReferenceEnvironment

                ' the spatial reference of the active view is whatever the first layer is

                Dim pGCS2 As IGeographicCoordinateSystem
                pGCS2 = pSRefFact.CreateGeographicCoordinateSystem(4269)   'GCS_North_American_1983

                Dim pSRefGeographic As ISpatialReference
                pSRefGeographic = pGCS2

                pSRefFact = New SpatialReferenceEnvironment

                'get the projection info of the active layer
                Dim pProjCoord As IProjectedCoordinateSystem
                Dim intEPSG As Integer = pDoc.FocusMap.SpatialReference.FactoryCode

                Dim pSRef1 As ISpatialReference
                '4326 WGS84 , 4322 WGS72, 4608 Puerto Rico and Virgin Islands-1982, 4269 NAD 83, Lambert Conformal Conic 104000, as in AddSpatialSearch
                If intEPSG <> 4326 And intEPSG <> 4322 _
                    And intEPSG <> 4608 And intEPSG <> 4269 And intEPSG <> 104000 Then
                    pProjCoord = pSRefFact.CreateProjectedCoordinateSystem(
                        pDoc.FocusMap.SpatialReference.FactoryCode)

                    pSRef1 = pProjCoord
                Else
                    ' For these geographic codes, the corners are labelled with the same NAD83
                    ' reference they are projected to.
                    pSRef1 = pSRefGeographic
                End If

                'assign the spatial reference of the map, then project the corners to the geographic system
                pLowerLeft.SpatialReference = pSRef1
                pUpperRight.SpatialReference = pSRef1

                pLowerLeft.Project(pSRefGeographic)
                pUpperRight.Project(pSRefGeographic)

                Dim theLoader As New clsLoadResultsTable
                theLoader.Stats_Recorder("Spatial Search", " ", pLowerLeft.X & ", " & pLowerLeft.Y & ", " & pUpperRight.X & ", " & pUpperRight.Y)

                ' West, South, East and North are unqualified, so they resolve to columns of the
                ' catalogue table m. A layer must touch the view rectangle within tolerance
                ' 0.0001. Its area divided by the view's area must also be under 1000: a layer
                ' 1500 times the view is dropped, and one 500 times the view is kept.
                Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
                Dim sRelate As String = "sdo_geom.relate" & _
                "(MDSYS.SDO_GEOMETRY(2003, 8307, NULL," & _
                "MDSYS.SDO_ELEM_INFO_ARRAY(1,1003,3)," & _
                "MDSYS.SDO_ORDINATE_ARRAY(West,South, East,North)), 'ANYINTERACT', " & _
                "MDSYS.SDO_GEOMETRY(2003, 8307, NULL," & _
                "MDSYS.SDO_ELEM_INFO_ARRAY(1,1003,3)," & _
                "MDSYS.SDO_ORDINATE_ARRAY(" & pLowerLeft.X.ToString(inv) & "," & pLowerLeft.Y.ToString(inv) & "," & _
                pUpperRight.X.ToString(inv) & "," & pUpperRight.Y.ToString(inv) & ")), 0.0001) = 'TRUE' " & _
                "and (SDO_GEOM.SDO_AREA(MDSYS.SDO_GEOMETRY(2003, 8307, NULL," & _
                "MDSYS.SDO_ELEM_INFO_ARRAY(1,1003,3)," & _
                "MDSYS.SDO_ORDINATE_ARRAY(West,South, East,North)),0.001) " & _
                "/ SDO_GEOM.SDO_AREA(MDSYS.SDO_GEOMETRY(2003, 8307, NULL," & _
                "MDSYS.SDO_ELEM_INFO_ARRAY(1,1003,3)," & _
                "MDSYS.SDO_ORDINATE_ARRAY(" & pLowerLeft.X.ToString(inv) & "," & pLowerLeft.Y.ToString(inv) & "," & _
                pUpperRight.X.ToString(inv) & "," & pUpperRight.Y.ToString(inv) & ")),0.001) < 1000)"

                RunMapQuery = LoadResultsTable("SDE_DATA.sds_metadata_vector_raster_mv m", sRelate)

                If FormFrmResults Is Nothing Then FormFrmResults = New frmResults

                ' The results form is shown and kept in front whether or not anything was found.
                FormFrmResults.TopMost = True
                FormFrmResults.Show()

            End If


        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Please copy error text and forward to " & HelpEmail)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Returns a WHERE fragment limiting results to the visible extent. It gives " 1 = 1" for an
    ''' empty map and "" after an error.
    ''' </summary>
    Public Function AddSpatialSearch()
        'This is called to supply the query to supplement other basic searches 
        Dim theSDO As String
        Try
            If theAppReference Is Nothing Then
                Dim pObj As Object
                pObj = CreateObject("esriFramework.AppRef")
                theAppReference = pObj
            End If

            Dim pApp As IApplication
            pApp = theAppReference

            ' get the pointer to the active MXDocument
            Dim pDoc As IMxDocument
            pDoc = pApp.Document

            ' get a reference to the MXD map
            Dim pMap As IMap
            pMap = pDoc.FocusMap

            If pMap.LayerCount = 0 Then
                theSDO = " 1 = 1"
                Return theSDO
            Else

                'get the extent of the current ActiveView

                Dim xMin = pDoc.ActiveView.Extent.XMin
                Dim xMax = pDoc.ActiveView.Extent.XMax
                Dim yMin = pDoc.ActiveView.Extent.YMin
                Dim yMax = pDoc.ActiveView.Extent.YMax


                Dim pLowerLeft As IPoint
                Dim pUpperRight As IPoint
                pLowerLeft = New PointClass
                pUpperRight = New PointClass

                pLowerLeft.X = xMin
                pLowerLeft.Y = yMin
                pUpperRight.X = xMax
                pUpperRight.Y = yMax

                Dim pSRefFact As ISpatialReferenceFactory
                pSRefFact = New SpatialReferenceEnvironment

                ' the spatial reference of the active view is whatever the first layer is

                Dim pGCS2 As IGeographicCoordinateSystem
                pGCS2 = pSRefFact.CreateGeographicCoordinateSystem(4269)   'GCS_North_American_1983

                Dim pSRefGeographic As ISpatialReference
                pSRefGeographic = pGCS2

                pSRefFact = New SpatialReferenceEnvironment

                'get the projection info of the active layer
                Dim pProjCoord As IProjectedCoordinateSystem
                Dim intEPSG As Integer = pDoc.FocusMap.SpatialReference.FactoryCode

                Dim pSRef1 As ISpatialReference
                '4326 WGS84 , 4322 WGS72, 4608 Puerto Rico and Virgin Islands-1982, 4269 NAD 83, Lambert Conformal Conic 104000 
                If intEPSG = 4326 Or intEPSG = 4322 _
                    Or intEPSG = 4608 Or intEPSG = 4269 Or intEPSG = 104000 Then
                    pSRef1 = pSRefGeographic
                Else
                    pProjCoord = pSRefFact.CreateProjectedCoordinateSystem(
                        pDoc.FocusMap.SpatialReference.FactoryCode)

                    pSRef1 = pProjCoord

                End If

                'assign the spatial reference of the map, then project the corners to the geographic system
                pLowerLeft.SpatialReference = pSRef1
                pUpperRight.SpatialReference = pSRef1
                pLowerLeft.Project(pSRefGeographic)
                pUpperRight.Project(pSRefGeographic)

                Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
                Dim sRelate As String = "sdo_geom.relate" & _
                "(MDSYS.SDO_GEOMETRY(2003, 8307, NULL," & _
                "MDSYS.SDO_ELEM_INFO_ARRAY(1,1003,3)," & _
                "MDSYS.SDO_ORDINATE_ARRAY(West,South, East,North)), 'ANYINTERACT', " & _
                "MDSYS.SDO_GEOMETRY(2003, 8307, NULL," & _
                "MDSYS.SDO_ELEM_INFO_ARRAY(1,1003,3)," & _
                "MDSYS.SDO_ORDINATE_ARRAY(" & pLowerLeft.X.ToString(inv) & "," & pLowerLeft.Y.ToString(inv) & "," & _
                pUpperRight.X.ToString(inv) & "," & pUpperRight.Y.ToString(inv) & ")), 0.0001) = 'TRUE' " & _
                "and (SDO_GEOM.SDO_AREA(MDSYS.SDO_GEOMETRY(2003, 8307, NULL," & _
                "MDSYS.SDO_ELEM_INFO_ARRAY(1,1003,3)," & _
                "MDSYS.SDO_ORDINATE_ARRAY(West,South, East,North)),0.001) " & _
                "/ SDO_GEOM.SDO_AREA(MDSYS.SDO_GEOMETRY(2003, 8307, NULL," & _
                "MDSYS.SDO_ELEM_INFO_ARRAY(1,1003,3)," & _
                "MDSYS.SDO_ORDINATE_ARRAY(" & pLowerLeft.X.ToString(inv) & "," & pLowerLeft.Y.ToString(inv) & "," & _
                pUpperRight.X.ToString(inv) & "," & pUpperRight.Y.ToString(inv) & ")),0.001) < 1000)"

                theSDO = sRelate

            End If


        Catch ex As Exception
            theSDO = ""
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Please copy error text and forward to " & HelpEmail)
        End Try
        Return theSDO
    End Function

    'This code combines the simple search functionality with an operator and uses both spatial and simple
    ' This code also allows you to sequence the simple searches together such as (pt and line) OR (line and polygon)


    Public Function RunAdvancedQuery(ByRef SearchType() As String, _
                                     ByRef SearchText() As String, _
                                     ByRef Conjunction() As String, _
                                     ByVal UseGeometryToo As Boolean, _
                                     ByVal UseSpatialSearch As Boolean, _
                                     Optional ByVal UseInlineView As Boolean = True _
                                     ) As Boolean

        Dim SQLQuery As String

        ' Advanced search must be able to add multiple constraints
        ' AND appropriate conjunction symbols [OR, AND, AND NOT] between them

        Dim q As Integer
        Dim qUBound As Integer
        ' Only rows that have both a type and a text are searched.
        qUBound = UBound(SearchType)

        'In case a user put in three criteria, then deleted one, leaving three lines
        'in criteria box (c1, c2 and c3), but only two search boxes (b1 and b2),
        'deleted item is ignored:
        If UBound(SearchText) < qUBound Then
            qUBound = UBound(SearchText)
        End If

        For q = 0 To qUBound
            ' SqlString is inferred as Object from CreateSQLQuery, so the failure code survives
            ' for the TypeName check.
            Dim SqlString = CreateSQLQuery(SearchType(q), SearchText(q), UseGeometryToo)

            ' Check for failure:
            If TypeName(SqlString) <> "String" Then
                MsgBox("Failed to create SQL statement (code = " & SqlString & ")", MsgBoxStyle.Exclamation, "Internal Error")
                Return False
            End If
            ' combine the multiple searches.
            If q = 0 Then
                SQLQuery = CStr(SqlString)
            Else
                ' Conjunction(q - 1) joins row q to everything combined so far. Conjunction must
                ' therefore hold at least qUBound entries.
                SQLQuery = CombineQueries(SQLQuery, SqlString, Conjunction(q - 1))
            End If
        Next

        ' ---------------------  Send Statement to Database ----------------------
        Dim txtQuery As String
        Dim TheResults As Boolean
        Dim txtSpatialSearch As String

        ' As in RunBasicQuery, UseSpatialSearch is only applied on the where-clause path.
        If UseInlineView Then
            ' Convert query syntax to inline View syntax
            txtQuery = QueryToInlineView(SQLQuery)

            ' Execute the constructed SQL statement with the above substituted values
            ' Return string and %TheLayerCount% as global variable
            TheResults = LoadResultsTable(txtQuery, "")
        Else

            ' Convert query syntax to where clause syntax
            txtSpatialSearch = QueryToWhereClause(SQLQuery)

            ' Execute the constructed SQL statement with the above substituted values
            ' Return string and %TheLayerCount% as global variable
            If UseSpatialSearch Then
                TheResults = LoadResultsTable("SDE_DATA.sds_metadata_vector_raster_mv m", txtSpatialSearch & " and " & AddSpatialSearch)
            Else
                TheResults = LoadResultsTable("SDE_DATA.sds_metadata_vector_raster_mv m", txtSpatialSearch)
            End If
        End If
        ' --------------------- Display no Results warning ----------------------

        If TheResults = True Then
        Else
            Dim strMsg As String
            strMsg = "No layers were found using the search criteria." & vbCr
            strMsg = strMsg & " " & vbCr
            strMsg = strMsg & "Please broaden your search criteria or use wildcards" & vbCr
            strMsg = strMsg & "if you are unsure of the spelling" & vbCr
            strMsg = strMsg & " " & vbCr
            strMsg = strMsg & "! substitutes for a single letter," & vbCr
            strMsg = strMsg & "* substititutes for multiple letters and can be" & vbCr
            strMsg = strMsg & "at the beginning or end of a word." & vbCr
            MsgBox(strMsg, MsgBoxStyle.Information, "Warning")
        End If

        Return TheResults
    End Function

    Public Function Stats_Recorder(ByRef theAction As String, ByRef theLayer As String, ByRef theInfo As String) As Boolean

        Exit Function

    End Function

End Class
