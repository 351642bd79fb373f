Imports System.IO
Imports System.Windows.Forms
Imports ArcMap
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.Geometry
Imports Xunit

' The search form against the web stand-in's search server (layers.csv), and Data from Geoweb,
' against the geodatabase stand-in that run.sh starts.
Public Class SearchFormTests
    Private Const Any As String = "Any of these terms"
    Private Const All As String = "All of these terms"
    Private ReadOnly Dialogs As New LoginTests()

    <Fact>
    Public Sub KeywordsAndPlacesFillTheGridBestFirst()
        Dim form As SearchForm = Open(New MxApplication())
        ' Any: every keyword may match on its own, so the layers with only "boston" come too.
        Search(form, "boston roads", Any, "", All)
        Assert.Equal({"Boston Roads 2005", "Boston 1890 Paper Map", "Boston Orthophoto 2008"}, Titles(form))
        Assert.Equal("3 results", Ctl(form, "lblNumberResults").Text)
        Search(form, "boston roads", All, "", All)
        Assert.Equal({"Boston Roads 2005"}, Titles(form))
        ' Extra spaces give no empty terms, so the query stays one that the server accepts.
        Search(form, " boston  roads ", All, "", All)
        Assert.Equal({"Boston Roads 2005"}, Titles(form))
        Search(form, "", All, "Boston Massachusetts", All)
        Assert.Equal({"Boston 1890 Paper Map", "Boston Roads 2005", "Boston Orthophoto 2008"}, Titles(form))
        Search(form, "buildings", Any, "Cambridge Boston", Any)
        Assert.Equal("Cambridge Buildings 2010", Titles(form).First())
        Search(form, "zebra", All, "", All, Dialogs.Answer("OK"))
        Assert.Equal({"No record found"}, Dialogs.Messages)
        Assert.Equal("0 results", Ctl(form, "lblNumberResults").Text)
        ' An unreachable server is reported, not thrown out of the click.
        Dim saved As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
        Try
            Search(form, "roads", All, "", All, Dialogs.Answer("OK"))
        Finally
            Net.WebRequest.DefaultWebProxy = saved
        End Try
        Assert.StartsWith("System.Net.WebException", Dialogs.Messages.Last())
        form.Close()
    End Sub

    <Fact>
    Public Sub LimitToMapAreaFiltersAndRanksByTheMapExtent()
        ' Empty map: the whole world, where World Cities fits best.
        Dim titles As String() = SpatialSearch(New MxApplication())
        Assert.Equal(8, titles.Length)
        Assert.Equal("World Cities 2000", titles(0))
        ' Degrees round Cambridge, then the same area in Web Mercator (3857, made as 102113) and
        ' in Massachusetts state plane metres (26986): projected to NAD83, they rank Cambridge first.
        For Each app As MxApplication In {Map(4269, -71.17, 42.34, -71.05, 42.41),
                                          Map(3857, -7922600, 5212000, -7909250, 5222600),
                                          Map(26986, 227200, 898900, 237000, 906700)}
            titles = SpatialSearch(app)
            Assert.Equal(8, titles.Length)
            Assert.Equal("Cambridge Buildings 2010", titles(0))
        Next
        ' Paris in degrees: only the world layer overlaps it.
        Assert.Equal({"World Cities 2000"}, SpatialSearch(Map(4326, 2.2, 48.8, 2.5, 48.9)))
        ' A map in degrees zoomed out past the poles is taken as it is, not as a projection.
        Assert.Equal("World Cities 2000", SpatialSearch(Map(4326, -250, -120, 250, 120)).First())
    End Sub

    <Fact>
    Public Sub UnknownProjectionStopsTheSearching()
        Dim form As SearchForm = Open(Map(2249, 750000, 2950000, 780000, 2970000))
        Dim spatial As CheckBox = Ctl(form, "chkUseSpatialSearch")
        spatial.Checked = True
        Search(form, "boston", All, "", All, Dialogs.Answer("OK"), Dialogs.Answer("OK"), Dialogs.Answer("OK"))
        Assert.False(spatial.Checked)
        ' Once stopped, the form sends no search, with or without the spatial limit.
        Search(form, "boston", All, "", All, Dialogs.Answer("OK"))
        Assert.Empty(Titles(form))
        Assert.StartsWith("Projection code: " & vbCrLf & "System.ArgumentException", Dialogs.Messages(0))
        Assert.StartsWith("Your map does not have a standard map projection", Dialogs.Messages(1))
        Assert.Equal({"Please contact geodata_help@university.example"}, Dialogs.Messages.Skip(2).Distinct())
        form.Close()
    End Sub

    <Fact>
    Public Sub SelectedRowsShowMetadataAndGoToTheMap()
        LogIn()
        Dim app As New MxApplication()
        Dim form As SearchForm = Open(app)
        Dim grid As DataGridView = Ctl(form, "dgvSearchResults")
        Dim record As String = AddInTests.RecordBrowser()
        Search(form, "boston", All, "", All)
        grid.SelectAll()
        Click(form, "cmdViewMetadata")
        Assert.Equal({"BOSTON_MAP_1890", "BOSTON_ORTHO_2008", "BOSTON_ROADS_2005"}.Select(Function(n) "http://geodata.example:8080/HGL/hglMetadataDisplay.jsp?XSLTLayerName=PELSALIA.SDE." & n), Browsed(record, 3))
        Click(form, "cmdAddToMAp")
        ' The Paper Map is added as a raster.
        Assert.Equal({"RasterLayer SDE.BOSTON_MAP_1890", "RasterLayer SDE.BOSTON_ORTHO_2008", "FeatureLayer SDE.BOSTON_ROADS_2005"}, Layers(app).OrderBy(Function(l) l.Substring(l.IndexOf(" "))))
        grid.ClearSelection()
        LoginTests.WithDialogs(Sub() Click(form, "cmdViewMetadata"), Dialogs.Answer("OK"))
        LoginTests.WithDialogs(Sub() Click(form, "cmdAddToMAp"), Dialogs.Answer("OK"))
        Assert.All(Dialogs.Messages, Sub(m) Assert.StartsWith("Please select one or", m))
        Assert.Equal(2, Dialogs.Messages.Count)
        Click(form, "btnHelp")
        Assert.Equal({"http://docs.example/files/gis/documentation/Geodata_Repository_Search_Tool_for_ArcGIS_Help_Guide_10_1.pdf"}, Browsed(record, 1))
        Click(form, "btnExit")
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub GeowebLinkAddsEachPelsaliaLayer()
        LogIn()
        Dim app As New MxApplication()
        Using window As HostWindow = AddInTests.LoadHost(app)
            Dim geoweb As ToolStripItem = window.Toolbars.Single().Items(1)
            ' "uncertain": each layer is tried as a raster first, then as a vector.
            Paste(geoweb, "http://geoweb.example/?layer=PELSALIA.SDE.BOSTON_ORTHO_2008&layer=PELSALIA.SDE.BOSTON_ROADS_2005&minx=-71.2&miny=42.3&maxx=-71&maxy=42.45")
            Paste(geoweb, "http://geoweb.example/?layer=CORVANE.SDE.BOSTON_STREETS_2007&layer=PELSALIA.SDE.MA_TOWNS_2000&minx=-72", Dialogs.Answer("OK"))
            Assert.Equal({"RasterLayer SDE.BOSTON_ORTHO_2008", "FeatureLayer SDE.BOSTON_ROADS_2005", "FeatureLayer SDE.MA_TOWNS_2000"}, Layers(app))
            Assert.Equal(3, window.LayerList.Items.Count)
            ' A last layer with nothing after it.
            Paste(geoweb, "http://geoweb.example/?layer=PELSALIA.SDE.US_RIVERS_2000&layer=PELSALIA.SDE.NE_ELEVATION_2003")
            Assert.Equal({"FeatureLayer SDE.US_RIVERS_2000", "RasterLayer SDE.NE_ELEVATION_2003"}, Layers(app).Skip(3))
            ' No layer in the link: the warning, and the form stays open until closed.
            Paste(geoweb, "http://geoweb.example/?minx=-72", Dialogs.Answer("OK"),
                  Function(f) LoginTests.Done(TypeOf f Is frmCatNamesFromGeoweb, f, AddressOf f.Hide))
        End Using
        Assert.StartsWith("You had layers from other repositories in your cart.", Dialogs.Messages(0))
        Assert.Equal("You need to input a valid 'shared' URL from http://web.mit.edu/geoweb", Dialogs.Messages(1))
    End Sub

    ''' <summary>Opens the three workspaces, as the login form does.</summary>
    Private Shared Sub LogIn()
        GlobalVars.openSDEWorkspace = New clsSDELogin().SDELogin(Environment.GetEnvironmentVariable("SDE_USER"), Environment.GetEnvironmentVariable("SDE_PASSWORD"))
        Assert.NotNull(GlobalVars.openSDEWorkspace)
    End Sub

    Private Shared Function Map(code As Integer, xMin As Double, yMin As Double, xMax As Double, yMax As Double) As MxApplication
        Dim app As New MxApplication(code, New Envelope With {.XMin = xMin, .YMin = yMin, .XMax = xMax, .YMax = yMax})
        app.Map.AddLayer(New FeatureLayer With {.Name = "base"})
        Return app
    End Function

    ''' <summary>Opens the search form on the map of app, as the Search Metadata command does.</summary>
    Private Shared Function Open(app As MxApplication) As SearchForm
        AppRef.Running = app
        GlobalVars.FormfrmSearchForm = New SearchForm
        GlobalVars.FormfrmSearchForm.Show()
        Return GlobalVars.FormfrmSearchForm
    End Function

    Private Shared Function Ctl(form As Form, name As String) As Control
        Return form.Controls.Find(name, True).Single()
    End Function

    Private Shared Sub Click(form As Form, name As String)
        CType(Ctl(form, name), Button).PerformClick()
    End Sub

    ''' <summary>Types the terms, picks Any/All and clicks Start Search; steps answer the messages.</summary>
    Private Shared Sub Search(form As SearchForm, keywords As String, keywordLogic As String, places As String, placeLogic As String, ParamArray steps() As Func(Of Form, Boolean))
        Ctl(form, "txtKeywords").Text = keywords
        Ctl(form, "cboSeachAnyAll").Text = keywordLogic
        Ctl(form, "txtPlace").Text = places
        Ctl(form, "cboSearchAnyAllPlace").Text = placeLogic
        LoginTests.WithDialogs(Sub() Click(form, "btnStartSearch"), steps)
    End Sub

    Private Function SpatialSearch(app As MxApplication) As String()
        Dim form As SearchForm = Open(app)
        CType(Ctl(form, "chkUseSpatialSearch"), CheckBox).Checked = True
        Search(form, "", All, "", All)
        SpatialSearch = Titles(form)
        form.Close()
    End Function

    Private Shared Function Titles(form As SearchForm) As String()
        Return CType(Ctl(form, "dgvSearchResults"), DataGridView).Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
    End Function

    Private Shared Function Layers(app As MxApplication) As String()
        Return Enumerable.Range(0, app.Map.LayerCount).Select(Function(i) app.Map.get_Layer(i).GetType().Name & " " & app.Map.get_Layer(i).Name).ToArray()
    End Function

    ''' <summary>Clicks Data from Geoweb, pastes the link into its form and clicks Add Layers.</summary>
    Private Shared Sub Paste(command As ToolStripItem, link As String, ParamArray steps() As Func(Of Form, Boolean))
        Dim add As Func(Of Form, Boolean) =
            Function(f) LoginTests.Done(TypeOf f Is frmCatNamesFromGeoweb, f,
                                        Sub()
                                            CType(f, frmCatNamesFromGeoweb).txtPastedCatalogNames.Text = link
                                            CType(f, frmCatNamesFromGeoweb).cmdAddLayers.PerformClick()
                                        End Sub)
        LoginTests.WithDialogs(AddressOf command.PerformClick, {add}.Concat(steps).ToArray())
    End Sub

    ''' <summary>The addresses handed to the browser once there are count of them, sorted; the record is emptied.</summary>
    Private Shared Function Browsed(record As String, count As Integer) As String()
        LoginTests.WaitFor(Function() File.Exists(record) AndAlso File.ReadAllLines(record).Length >= count)
        Dim lines As String() = File.ReadAllLines(record).OrderBy(Function(l) l).ToArray()
        File.Delete(record)
        Return lines
    End Function
End Class
