Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml

Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Carto

Imports SolbeNix.modSDSBrowser
Imports SolbeNix.clsLoadResultsTable

Public Class SearchForm
    ''' <summary>
    ''' A Visual Basic Structure must declare at least one instance member, which is why placeholder
    ''' sits beside the shared arrays.
    ''' </summary>
    Public Structure Tester
        Public Shared layerID() As String
        Public Shared xmlMetadata() As String
        Private placeholder As Integer
    End Structure

    
#Region "Global Variables"

    'variables to store the current spatial extent of the mapdocument
    ' used to populate the web service call
    Private mCenterX As Double
    Private mCenterY As Double
    Private mMinX As Double
    Private mMinY As Double
    Private mMaxX As Double
    Private mMaxY As Double
    Private mHalfHeight As Double
    Private mHalfWidth As Double
    Private mArea As Double
    Private ShowStopper As Boolean = False
    ''' <summary>
    ''' GetUserNameA fills the ANSI buffer passed as lpbuffer. nSize goes in as the buffer size and
    ''' comes back as the length copied.
    ''' </summary>
    Private Declare Function GetUserName Lib "advapi32.dll" _
Alias "GetUserNameA" (ByVal lpbuffer As String, ByRef nSize As Integer) As Integer


#End Region

#Region "Main Search Functions"

    ''' <summary>
    ''' This subroutine is implemented when the search button is clicked and controls the search 
    ''' processes built into the geodata search tool.  
    ''' </summary>
    Private Sub btnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartSearch.Click

        'clears the datgridview
        dgvSearchResults.Rows.Clear()
        'reads the keywords and structures the input
        Dim resultString As String = parseInput(txtKeywords.Text)

        ' Reads and structures the user input place keywords 
        resultString = addPlace(resultString, txtPlace.Text)

        ' Adds institutional constraint 
        If resultString <> "" Then
            ' The institution and data type limits are always added. "+" stands for an encoded
            ' space, and %20 for the space inside "Paper Map". Without keyword or place text this
            ' clause starts the query, so it has no leading operator.
            resultString = resultString + "+AND+Institution:Pelsalia+AND+(DataType:Polygon+OR+DataType:Point+OR+DataType:Line+OR+DataType:Raster+OR+DataType:Paper%20Map)"
        Else
            resultString = resultString + "Institution:Pelsalia+AND+(DataType:Polygon+OR+DataType:Point+OR+DataType:Line+OR+DataType:Raster+OR+DataType:Paper%20Map)"
        End If

        ' Adds spatial parameters if the spatial search function is selected 
        If chkUseSpatialSearch.CheckState = CheckState.Checked Then
            resultString = addSpatialSearch(resultString)
            End If
        'call function to parse xml search results
        If Not ShowStopper Then
            parseResults(resultString)
        Else
            MsgBox("Please contact " & GlobalVars.HelpEmail, MsgBoxStyle.Exclamation, "Error")
        End If

    End Sub

    ''' <summary>
    ''' Parses and structures the keyword input for the web service call 
    ''' </summary>
    ''' <returns>The properly structured query component for searching for keywords.</returns>
    Private Function parseInput(ByRef inputString As String) As String
        ' The input string is parsed according to the specified search options. "Any" searches are performed by searching for index of
        ' "terms"(data layers tagged with one of the input search terms).  "All" searches are performed by finding documents with an 
        ' index of All(data layers tagged with all of the imput search terms).  Fields are given different weights to refine search 
        ' quality.
        Dim logicString As String

        ' Any other text, including text typed into the combo, means AND.
        If cboSeachAnyAll.Text = "Any of these terms" Then
            logicString = "+OR+"
        Else
            logicString = "+AND+"
        End If


        Dim terms() As String
        Dim term As String
        Dim searchString As String = ""
        Dim isFirst As Boolean = True
        ' Runs of spaces and leading or trailing spaces give no terms of their own.
        If StripExtraWhiteSpace(inputString) <> "" Then
            ' Substring to format  and add keyword searches 
            terms = StripExtraWhiteSpace(inputString).Split(" ")
            For Each term In terms
                If isFirst = False Then
                    searchString = searchString + logicString

                End If
                ' Characters such as & # + % are escaped so the term stays one URL parameter value.
                term = Uri.EscapeDataString(term)
                ' Weights are ThemeKeywords 3, LayerDisplayName 2, and Publisher and Originator 1.
                ' Example: "roads rail" with All gives
                ' ((LayerDisplayName:roads^2+OR+...)+AND+(LayerDisplayName:rail^2+OR+...)).
                searchString = searchString + "(LayerDisplayName:" + term + "^2"
                searchString = searchString + "+OR+ThemeKeywords:" + term + "^3"
                searchString = searchString + "+OR+Publisher:" + term
                searchString = searchString + "+OR+Originator:" + term + ")"
                isFirst = False
            Next
            ' As with the place terms, the parentheses stop the keywords' own OR from leaving all
            ' but the last keyword optional next to the AND clauses added after them.
            searchString = "(" + searchString + ")"
        End If

        Return searchString
    End Function

    ''' <summary>
    ''' Parses and structures the spatial placename input for the web service call 
    ''' </summary>
    ''' <returns>The properly structured query component for searching for spatial keywords.</returns>
    Private Function addPlace(ByVal Keywords As String, ByVal placeString As String) As String
        ' The input string is parsed according to the specified search options. "Any" searches are performed by searching for index of
        ' "terms"(data layers tagged with one of the input search terms).  "All" searches are performed by finding documents with an 
        ' index of All(data layers tagged with all of the imput search terms).  Fields are given different weights to refine search 
        ' quality.

        Dim logicString As String

        If cboSearchAnyAllPlace.Text = "Any of these terms" Then
            logicString = "+OR+"
        Else
            logicString = "+AND+"
        End If


        Dim terms() As String
        Dim term As String
        Dim searchString As String = ""
        Dim isFirst As Boolean = True
        If StripExtraWhiteSpace(placeString) <> "" Then
            ' Substring to format  and add keyword searches 
            If Keywords <> "" Then
                Keywords = Keywords + logicString
            End If
            ' The parentheses stop the place terms' own OR/AND from binding to the keyword
            ' clauses.
            Keywords = Keywords + "("
            terms = StripExtraWhiteSpace(placeString).Split(" ")
            For Each term In terms
                If isFirst = False Then
                    Keywords = Keywords + logicString

                End If
                term = Uri.EscapeDataString(term)
                ' For place terms, the display name weighs 4 and PlaceKeywords 3.
                Keywords = Keywords + "(LayerDisplayName:" + term + "^4+OR+PlaceKeywords:" + term + "^3)"
                isFirst = False
            Next
            Keywords = Keywords + ")"
        End If

        Return Keywords

    End Function

    ''' <summary>
    ''' Parses and structures the spatial search criteria to add to the web service call 
    ''' </summary>
    ''' <returns>The properly structured query component spatial search components.</returns>
    Private Function addSpatialSearch(ByRef theSearch As String) As String
        ' The current extents of the GIS environment are used to determine boosted values to favor similar
        ' documents 
        ' Ratios are estimated to return documents 50% overlap
        If getMapExtents() Then
            Dim spatialSearch As String = ""
            ' This filter keeps only layers whose bounding box overlaps the map extent on both
            ' axes. For each axis the gap is the center distance minus both half sizes. map turns
            ' a gap from zero up to its bound into 1 and a negative gap into 0. The outer map
            ' gives 1 only when both axes gave 0, and product(2.0, ...) then falls inside l=1
            ' u=10. Boxes whose edges only touch count as separate. Example: map center X -71 with
            ' half width 1, and a layer at X -70.5 with half width 0.2, give a gap of 0.5 - 1.2 =
            ' -0.7, so they overlap in X.
            spatialSearch = "&fq={!frange l=1 u=10}product(2.0,map(sum(map(sub(abs(sub("
            ' Coordinates are written in the invariant culture, so the decimal point is always ".".
            Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            spatialSearch = spatialSearch + mCenterX.ToString(inv) + ",CenterX)),sum("
            spatialSearch = spatialSearch + mHalfWidth.ToString(inv) + ",HalfWidth)),0,4000000,1,0),map(sub(abs(sub("
            spatialSearch = spatialSearch + mCenterY.ToString(inv) + ",CenterY)),sum("
            spatialSearch = spatialSearch + mHalfHeight.ToString(inv) + ",HalfHeight)),0,400000,1,0)),0,0,1,0))"
            ' Score boosts, all in degrees. A layer gets 10 when all four of its bounds fall
            ' inside the map extent. It gets 15*1000/(|Area - map area| + 0.01 + 1000) for similar
            ' size, and 3*1000/(|center offset| + 1000) on each axis. Example: an area difference
            ' of 1000 gives about 7.5, and an identical area gives about 15. Doubled quotes become
            ' literal quote characters in the URL.
            spatialSearch = spatialSearch + "&q=_val_:""product(10.0, map(sum(map(MinX,"
            spatialSearch = spatialSearch + mMinX.ToString(inv) + "," + mMaxX.ToString(inv) + _
                ",1,0), map(MaxX,"
            spatialSearch = spatialSearch + mMinX.ToString(inv) + "," + mMaxX.ToString(inv) + _
            ",1,0), map(MinY,"
            spatialSearch = spatialSearch + mMinY.ToString(inv) + "," + mMaxY.ToString(inv) + _
            ",1,0), map(MaxY,"
            spatialSearch = spatialSearch + mMinY.ToString(inv) + "," + mMaxY.ToString(inv) + _
            ",1,0)),4,4,1,0))""_val_:""product(15.0, recip(sum(abs(sub(Area,"
            spatialSearch = spatialSearch + mArea.ToString(inv) + ")),0.01),1,1000,1000))""_val_:""product(3.0,recip(abs(sub(product(sum(MaxX,MinX),.5),"
            spatialSearch = spatialSearch + mCenterX.ToString(inv) + ")),1,1000,1000))""_val_:""product(3.0, recip(abs(sub(product(sum(MaxY,MinY),.5),"
            spatialSearch = spatialSearch + mCenterY.ToString(inv) + ")),1,1000,1000))"""
            ' spatialSearch begins with "&", so it opens new URL parameters after whatever
            ' parameter the main query is sent as.
            Return theSearch + spatialSearch
        Else
            MsgBox("Your map does not have a standard map projection," & vbCrLf & "please contact " & GlobalVars.HelpEmail & " for assistance", MsgBoxStyle.Information, "Warning")
            Return theSearch
        End If

    End Function

    ''' <summary>
    ''' Retrieves the extents of the Mapdocument to be input into the spatial boosting portion of the urlString
    ''' </summary>
    Private Function getMapExtents() As Boolean
        Dim EsriCode As Integer = 0

        Dim esriTo_SR As ISpatialReference
        Dim esriFrom_SR As ISpatialReference = Nothing
        Try
            ' The IApplication is obtained once through the AppRef ProgID and kept in GlobalVars
            ' for later calls.
            If GlobalVars.theAppReference Is Nothing Then
                Dim obj As Object = Nothing

                obj = CreateObject("esriFramework.AppRef")
                GlobalVars.theAppReference = CType(obj, IApplication)
            End If

            Dim theApp As IApplication = GlobalVars.theAppReference
            Dim theDoc As IMxDocument = theApp.Document
            Dim theMap As IMap = theDoc.FocusMap

            ' An empty map stands for the whole world: 360 by 180 degrees, area 64800.
            If theMap.LayerCount = 0 Then
                mCenterX = 0
                mCenterY = 0
                mMinX = -180
                mMinY = -90
                mMaxX = 180
                mMaxY = 90
                mHalfHeight = 90
                mHalfWidth = 180
                mArea = 32400 * 2
                Return True
            Else
                Dim xMin As Object = theDoc.ActiveView.Extent.XMin
                Dim xMax As Object = theDoc.ActiveView.Extent.XMax
                Dim yMin As Object = theDoc.ActiveView.Extent.YMin
                Dim yMax As Double = theDoc.ActiveView.Extent.YMax
                ' Extents whose Y values and height fit within ±90 are taken to be degrees already
                ' and are used as they are. Anything else is projected to geographic coordinates
                ' below.
                If yMax - yMin <= 180 And (yMax <= 90 And yMax > -90) And (yMin >= -90 And yMin <= 90) Then
                    mMinX = xMin
                    mMinY = yMin
                    mMaxX = xMax
                    mMaxY = yMax
                    ' Example: X from -72 to -70 and Y from 42 to 43 give center (-71, 42.5), half
                    ' width 1, half height 0.5 and area 2.
                    mCenterX = (mMaxX - mMinX) / 2 + mMinX
                    mCenterY = (mMaxY - mMinY) / 2 + mMinY
                    mHalfHeight = (mMaxY - mMinY) / 2
                    mHalfWidth = (mMaxX - mMinX) / 2
                    mArea = 2 * mHalfHeight * (2 * mHalfWidth)
                    Return True
                Else
                    ' Construct Lat, Lon Map Extents 
                    Dim ll As IPoint = New ESRI.ArcGIS.Geometry.Point
                    Dim ur As IPoint = New ESRI.ArcGIS.Geometry.Point
                    ll.X = xMin
                    ll.Y = yMin
                    ur.X = xMax
                    ur.Y = yMax


                    ' Project Lat, Lon Map Extents
                    Dim factory As ISpatialReferenceFactory = New SpatialReferenceEnvironment
                    Dim projCoord As IProjectedCoordinateSystem
                    Dim geoCoord As IGeographicCoordinateSystem
                    'Define to GCS old spatial reference 
                    geoCoord = factory.CreateGeographicCoordinateSystem(4269)
                    esriTo_SR = geoCoord
                    factory = New SpatialReferenceEnvironment
                    EsriCode = theDoc.FocusMap.SpatialReference.FactoryCode

                    ' Factory code 3857 is not passed on; 102113 is created in its place. A
                    ' geographic map's degrees are taken as NAD83, as clsLoadResultsTable does, and
                    ' a custom reference (code 0) is used as it is.
                    If EsriCode = 4326 Or EsriCode = 4322 Or EsriCode = 4608 Or EsriCode = 4269 Or EsriCode = 104000 Then
                        esriFrom_SR = esriTo_SR
                    ElseIf EsriCode = 0 Then
                        esriFrom_SR = theDoc.FocusMap.SpatialReference
                    ElseIf EsriCode <> 3857 Then
                        projCoord = factory.CreateProjectedCoordinateSystem(theDoc.FocusMap.SpatialReference.FactoryCode)
                        esriFrom_SR = projCoord
                    Else
                        esriFrom_SR = factory.CreateProjectedCoordinateSystem(102113)
                    End If
                    ll.SpatialReference = esriFrom_SR
                    ur.SpatialReference = esriFrom_SR

                    ll.Project(esriTo_SR)
                    ur.Project(esriTo_SR)

                    ' Calculat Map extents 
                    mMinX = ll.X
                    mMinY = ll.Y
                    mMaxX = ur.X
                    mMaxY = ur.Y
                    mCenterX = (mMaxX - mMinX) / 2 + mMinX
                    mCenterY = (mMaxY - mMinY) / 2 + mMinY
                    mHalfHeight = (mMaxY - mMinY) / 2
                    mHalfWidth = (mMaxX - mMinX) / 2
                    mArea = 2 * mHalfHeight * (2 * mHalfWidth)
                    Return True
                End If
            End If

        Catch ex As Exception
            ' Any failure unchecks the spatial box and sets ShowStopper, so neither this search
            ' nor any later one is sent. The factory code appears only if the source reference had
            ' been built.
            MsgBox("Projection code: " + If(esriFrom_SR Is Nothing, "", esriFrom_SR.FactoryCode.ToString) + (vbCr + (vbLf + ex.ToString)), vbCritical, "Please copy error text and forward to " & GlobalVars.HelpEmail)
            chkUseSpatialSearch.CheckState = CheckState.Unchecked
            ShowStopper = True
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Uses the URLstring and an XmlReader class to parse the search results and load
    ''' the properly formatted to the Datagridview
    ''' </summary>
    ''' <param name="theSearch">The string built by the GUI inputs</param>
    Private Sub parseResults(ByRef theSearch As String)
        ' XML Parser based on Solr 4.0 Version
        Dim term As String = ""
        ' With the spatial box checked, the keyword and place query is sent as a filter (fq). It
        ' then only narrows the set, and ranking comes entirely from the _val_ boosts added by
        ' addSpatialSearch. Unchecked, it is the scored query q.
        If chkUseSpatialSearch.CheckState = CheckState.Checked Then
            term = "fq"
        Else
            term = "q"
        End If

        ' Records the request on the developer machine
        Dim userBuffer As String = Space(255)
        Dim userLength As Integer = Len(userBuffer)
        GetUserName(userBuffer, userLength)
        Dim userName As String
        If userLength > 0 Then
            userName = Strings.Left(userBuffer, userLength)
        Else
            userName = Nothing
        End If
        userName = LCase(Strings.Left(userName, 8))
        If userName = "testuser" Then
            Dim logWriter As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter("C:\users\testuser\desktop\url.txt", True)
            logWriter.WriteLine("")
            logWriter.WriteLine("http://geodata.tufts.edu/solr/select/?" & term & "=" & theSearch & "&rows=3000&fl=DataType,LayerDisplayName,LayerId,FgdcText,score&sort=score+desc")
            logWriter.WriteLine("")
            logWriter.WriteLine(DateTime.Now)
            logWriter.Flush()
            logWriter.Close()
        End If

        ' Xml Reader to parse results from web service reques
        Dim reader As XmlReader = Nothing
        Try
            ' Create already sends the request, so an unreachable server is caught below.
            reader = XmlReader.Create("http://geodata.tufts.edu/solr/select/?" & term & "=" + theSearch & _
            "&rows=3000&fl=DataType,LayerDisplayName,LayerId,score&sort=score+desc")

            Dim LayerIdFlag As Boolean = False
            Dim LayerNameFlag As Boolean = False
            Dim DatatypeFlag As Boolean = False
            Dim nameStore As String = ""
            Dim IdStore As String = ""
            Dim typeStore As String = ""
            Dim nodeField As String = ""
            Dim FoundOne As Boolean = False
            Dim counter As Integer = 0

            ' Read from the contructed reader 
            ' Reader works for xml with similar organized structure to the document inputs
            ' Read each node 

            dgvSearchResults.Rows.Clear()
            ' Solr XML gives each field as an element whose name attribute is the field name, with
            ' the value in the following text node. nodeField records which field that text
            ' belongs to. Any attribute whose value equals one of these field names counts.
            While reader.Read
                Select Case reader.NodeType
                    Case XmlNodeType.Element
                        ' Set LayerDisplayName true for the next if the node is Layerdisplayname
                        If reader.HasAttributes Then
                            ' otherwise go to attributes 
                            While reader.MoveToNextAttribute
                                Dim attributeValue As String = reader.Value
                                If attributeValue = "LayerId" Then
                                    LayerIdFlag = True
                                    nodeField = "LayerId"
                                ElseIf attributeValue = "LayerDisplayName" Then
                                    LayerNameFlag = True
                                    nodeField = "LayerDisplayName"
                                ElseIf attributeValue = "DataType" Then
                                    DatatypeFlag = True
                                    nodeField = "DataType"
                                End If
                            End While
                        End If
                        Exit Select
                    Case XmlNodeType.Text
                        ' Text is the next in the node chain so we read it like so
                        Select Case nodeField
                            Case "LayerId"
                                FoundOne = True
                                IdStore = reader.Value
                                nodeField = ""
                            Case "LayerDisplayName"
                                nameStore = reader.Value
                                nodeField = ""
                            Case "DataType"
                                typeStore = reader.Value
                                nodeField = ""
                        End Select
                        Exit Select
                    Case XmlNodeType.EndElement
                        Exit Select
                End Select
                ' Add the layer name to the XML Node 
                If LayerIdFlag = True And LayerNameFlag = True And DatatypeFlag = True And nodeField = "" Then
                    ' Prevents adding empty or unknown Shapefile Type
                    If IdStore.Length > 11 Then
                        If IdStore.Contains("PELSALIA.SDE") Then
                            ' Values fill the Title, Catalog Name, GeometryType and hidden ID
                            ' columns in that order. The Catalog Name cell therefore holds the
                            ' LayerId that the metadata and add-to-map handlers read from
                            ' Cells(1), and the hidden ID holds the row position.
                            Dim row() As String = _
                                New String() {nameStore, IdStore, typeStore, counter}
                            dgvSearchResults.Rows.Add(row)
                            ' Increment the featurecounter
                            counter = counter + 1
                        Else
                            ' not Pelsalia just ignore. 
                        End If
                    End If
                    ' A row is written once all three fields have been seen and the last text has
                    ' been read. The flags then reset, but the stored values remain until
                    ' overwritten.
                    LayerIdFlag = False
                    LayerNameFlag = False
                    DatatypeFlag = False
                End If
            End While


            dgvSearchResults.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgvSearchResults.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill


            ' FoundOne is set by any LayerId text, including IDs filtered out above. A response
            ' with no accepted rows can therefore show a count of 0 and no message.
            If Not FoundOne Then
                MsgBox("No record found")
            End If
            reader.Close()

            lblNumberResults.Text = counter & " results"
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            MsgBox(ex.ToString, vbCritical, "Please copy and forward to " & GlobalVars.HelpEmail)
        End Try
    End Sub

#End Region

#Region "Form Control Functions"

    ''' <summary>
    ''' Closes the Search Form on request
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adjust the datagridview to cooperate with resizing of the form
    ''' </summary>
    Private Sub SearchForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The grid follows the form size minus fixed margins. Setting Width below raises Resize
        ' again, and that second pass sizes the grid for the clamped width.
        Dim controlHeight As Integer = Me.Height - 260
        Dim controlWidth As Integer = Me.Width - 48

        dgvSearchResults.Size = New Size(controlWidth, controlHeight)

        If Me.Width <= 752 Then
            Me.Width = 752
        End If
        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Opens the metadata of the selected layers for review
    ''' </summary>
    Private Sub cmdViewMetadata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewMetadata.Click
        Dim loader As clsLoadResultsTable = New clsLoadResultsTable()


        Dim temp2 As Integer

        Dim layerID As String

        Dim rowsChecked As Integer = dgvSearchResults.Rows.GetRowCount(DataGridViewElementStates.Selected)

        If rowsChecked > 0 Then

            ' Each selected row records a statistic and opens its own browser page.
            For i As Integer = 0 To (rowsChecked - 1)

                layerID = CStr(dgvSearchResults.SelectedRows.Item(i).Cells(1).Value)

                Dim holder As Object = loader.Stats_Recorder("View metadata", layerID, " ")
                Dim url As String = "http://geodata.example:8080/HGL/hglMetadataDisplay.jsp?XSLTLayerName=" + layerID
                temp2 = modSDSBrowser.ShellOpenFile(url)

            Next i
        Else
            MsgBox("Please select one or layers by clicking on one or more the layers you want to add (use the ctrl key to select multiple layers)", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Pelsalia Geodata Search Tool")
        End If

        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Adds the selected layers to the map
    ''' </summary>
    Private Sub cmdAddToMAp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddToMAp.Click
        Try
            Dim temp As Boolean
            Dim layerID As String
            Dim ShapeType As String
            Dim rowsChecked As Integer = dgvSearchResults.Rows.GetRowCount(DataGridViewElementStates.Selected)

            If rowsChecked > 0 Then
                Dim loader As clsLoadResultsTable = New clsLoadResultsTable()

                For i As Integer = 0 To (rowsChecked - 1)
                    layerID = CStr(dgvSearchResults.SelectedRows.Item(i).Cells(1).Value)
                    temp = loader.Stats_Recorder("Add Layer", layerID, " ")

                    ' Paper Map layers are requested as Raster.
                    ShapeType = Replace(CStr(dgvSearchResults.SelectedRows.Item(i).Cells(2).Value), "Paper Map", "Raster")

                    ' Release Tab Code 
                    Dim grabber As clsGrabbingData = New clsGrabbingData()
                    temp = grabber.GrabLayer(layerID, ShapeType)
                Next i
            Else
                MsgBox("Please select one or more layers by clicking on the box to the left of the layer(s) you want to add (use the ctrl key to select multiple layers)", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Pelsalia Geodata Search Tool")

            End If
            GlobalVars.FormfrmSearchForm.TopMost = False

        Catch ex As Exception
            MsgBox(ex.ToString, vbCritical, "Please copy and forward to " & GlobalVars.HelpEmail)
        End Try

    End Sub

    ''' <summary>
    ''' Launches the help guide for the SolbeNix
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim temp As Integer
        Dim panelHelp As String = "http://docs.example/files/gis/documentation/Geodata_Repository_Search_Tool_for_ArcGIS_Help_Guide_10_1.pdf"
        temp = modSDSBrowser.ShellOpenFile(panelHelp)
    End Sub

#End Region

    Private Sub btnCheckExtension_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim appRef As IApplication
        Try

            If GlobalVars.theAppReference Is Nothing Then
                Dim obj As Object = CreateObject("esriFramework.AppRef")
                GlobalVars.theAppReference = CType(obj, IApplication)
            End If

            appRef = GlobalVars.theAppReference
        Catch ex As Exception
            MsgBox(ex.ToString, vbCritical, "Please copy and forward to " & GlobalVars.HelpEmail)
            Exit Sub
        End Try

        Dim startedExt As List(Of String) = New List(Of String)()
        Dim notStartedExt As List(Of String) = New List(Of String)()

        Dim extMgr As ESRI.ArcGIS.esriSystem.IExtensionManager
        extMgr = CType(appRef, ESRI.ArcGIS.esriSystem.IExtensionManager)


        For i As Integer = 0 To extMgr.ExtensionCount - 1
            Dim ext As ESRI.ArcGIS.esriSystem.IExtension = extMgr.Extension(i)
        Next

        Dim jitExtMgr As ESRI.ArcGIS.esriSystem.IJITExtensionManager
        jitExtMgr = CType(appRef, ESRI.ArcGIS.esriSystem.IJITExtensionManager)
        Dim uid As ESRI.ArcGIS.esriSystem.UID
        Dim ext2 As ESRI.ArcGIS.esriSystem.IExtension
        For i As Integer = 0 To jitExtMgr.JITExtensionCount - 1
            uid = jitExtMgr.JITExtensionCLSID(i)
            ' Loaded JIT extensions are listed by name; unloaded ones are listed by CLSID.
            If jitExtMgr.IsLoaded(uid) = True Then
                ext2 = appRef.FindExtensionByCLSID(uid)
                startedExt.Add(ext2.Name)
            Else
                notStartedExt.Add(uid.Value.ToString())
            End If
        Next

        Dim gp As ESRI.ArcGIS.Geoprocessor.Geoprocessor
        gp = New ESRI.ArcGIS.Geoprocessor.Geoprocessor

        gp.AddToolbox("C:\\Program Files (x86)\\ArcGIS\\Desktop10.1\\ArcToolbox\\Toolboxes\\Conversion Tools.tbx")
        Dim process As String = "WFSToFeatureClass_management"
        Dim parameters As ESRI.ArcGIS.esriSystem.IVariantArray

        parameters = New ESRI.ArcGIS.esriSystem.VarArray
        parameters.Add("http://geodata.example:8080/geoserver/wfs")
        parameters.Add("PELSALIA.SDE2.TG10CAVTD")
        parameters.Add("C:\\Users\\testuser\\Desktop\\Work\\test.mdb\\testFD")
        parameters.Add("tester")
        Try
            gp.Execute(process, parameters, Nothing)
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try


    End Sub

End Class
