Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ArcMap
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.Geometry
Imports Xunit

' Basic search, results form, adding layers, spatial search and the COM-callable classes, against
' the sample catalogue of stubs/sde/data.sql, logged in with the login of stubs/sde/login.env.
Public Class SearchTests
    ' Its constructor clears the workspaces and login forms; its dialog steps note each message.
    Private ReadOnly Dialogs As New LoginTests()
    ''' <summary>
    ''' Tests that need a map with an extent replace App, and they must then set AppRef.Running
    ''' again, as at 560 and 622, because the add-in works on the running application's map.
    ''' </summary>
    Private App As New MxApplication()
    ''' <summary>
    ''' ProgId of the results loader, given to Macro as its first argument.
    ''' </summary>
    Private Const Loader As String = "clsLoadResultsTable_NET.clsLoadResultsTable"

    ''' <summary>
    ''' Each test starts without results, basic or log form and with a fresh login, so no form state
    ''' carries over from another test.
    ''' </summary>
    Public Sub New()
        GlobalVars.FormFrmResults = Nothing
        GlobalVars.FormfrmBasic = Nothing
        GlobalVars.FormfrmMessageLog = Nothing
        GlobalVars.openSDEWorkspace = New clsSDELogin().SDELogin(Environment.GetEnvironmentVariable("SDE_USER"), Environment.GetEnvironmentVariable("SDE_PASSWORD"))
        AppRef.Running = App
    End Sub

    <Fact>
    Public Sub BasicSearchFindsTheLayersOfEachSearchType()
        ' Activation in Basic() fills the publisher list from the catalogue; the list is sorted
        ' before it is compared, so the order it loads in does not matter.
        Dim form As FrmBasic = Basic()
        Assert.Equal({"Massachusetts Office of Geographic Information", "Pelsalia Geodata Center", "US Geological Survey"},
                     form.cboPublisherChoices.Items.Cast(Of String)().OrderBy(Function(p) p))
        ' Each tuple holds the search type, the text, the any/all choice and the expected titles
        ' joined by "|" in grid order. The third tuple differs from the second only by extra
        ' spaces and must give the same three titles. An empty any/all choice leaves the combo
        ' unchanged.
        For Each c In {("Keyword", "boston massachusetts", "All of these terms", "Boston Orthophoto 2008|Boston Roads 2005"),
                       ("Keyword", "boston cities", "Any of these terms", "Boston Orthophoto 2008|Boston Roads 2005|World Cities 2000"),
                       ("Keyword", " boston  cities ", "Any of these terms", "Boston Orthophoto 2008|Boston Roads 2005|World Cities 2000"),
                       ("Title", "states rivers", "All of these terms", "United States Rivers 2000"),
                       ("Catalog Name", "sde.ne*", "", "New England Elevation 2003"),
                       ("Publisher", "US Geological Survey", "All of these terms", "New England Elevation 2003|United States Rivers 2000"),
                       ("Geometry", "raster", "", "Boston Orthophoto 2008|New England Elevation 2003"),
                       ("Publication Year", "2001", "", "Massachusetts Towns 2000|United States Rivers 2000|World Cities 2000"),
                       ("Content Year", "2008", "", "Boston Orthophoto 2008")}
            ' A new Basic() on every pass, because a search hides the basic form and shows the
            ' results.
            Search(Basic(), c.Item1, c.Item2, c.Item3)
            Assert.Equal(c.Item4, String.Join("|", Titles()))
            Assert.True(GlobalVars.FormFrmResults.Visible)
            Assert.False(GlobalVars.FormfrmBasic.Visible)
        Next
        ' None of the nine searches may raise a message box.
        Assert.Empty(Dialogs.Messages)
    End Sub

    <Fact>
    Public Sub BasicSearchNarrowsByGeometryAndMapExtent()
        ' The geometry goes into the geometry combo and ticks its check box, so only the polygon
        ' layers that match "massachusetts" remain.
        Search(Basic(), "Keyword", "massachusetts", geometry:="polygon")
        Assert.Equal({"Cambridge Buildings 2010", "Massachusetts Towns 2000"}, Titles())
        ' A map in degrees (no projection) over Boston, with one layer.
        App = New MxApplication(4326, New Envelope With {.XMin = -71.2, .YMin = 42.3, .XMax = -71.0, .YMax = 42.45})
        AppRef.Running = App
        App.Map.AddLayer(New FeatureLayer())
        ' The 2001 search alone gives three titles in the first test; the map extent over Boston
        ' keeps only the Massachusetts towns.
        Search(Basic(), "Publication Year", "2001", spatial:=True)
        Assert.Equal({"Massachusetts Towns 2000"}, Titles())
    End Sub

    <Fact>
    Public Sub BasicSearchWarnsOfBadYearEmptyTextAndNoResults()
        ' Each tuple holds the search type, the text and the start of the one message expected;
        ' each case must leave the basic form visible.
        For Each c In {("Content Year", "20x1", "Please enter a valid year in YYYY format."),
                       ("Keyword", " ", "Please enter text to search for"),
                       ("Title", "zzzz", "No layers were found using the search criteria.")}
            Dim form As FrmBasic = Basic()
            ' The empty arguments keep the defaults of anyAll, geometry and spatial, so Answer
            ' goes to the dialog parameter.
            Search(form, c.Item1, c.Item2, , , , Dialogs.Answer("OK"))
            Assert.StartsWith(c.Item3, Dialogs.Messages.Last())
            Assert.True(form.Visible)
        Next
        ' Exactly one message per case.
        Assert.Equal(3, Dialogs.Messages.Count)
    End Sub

    <Fact>
    Public Sub ActivationWithNoWorkspaceReportsToTheErrorDialog()
        ' With no workspace, activation leaves the publisher list empty, and the failure must show
        ' on the error dialog.
        GlobalVars.openSDEWorkspace = Nothing
        Assert.Empty(Basic().cboPublisherChoices.Items)
        ' The error dialog is held in the private static field pErrorLog of
        ' SolbeNix.ErrorHandling, read here by reflection.
        Dim errorLog As Object = GetType(FrmBasic).Assembly.GetType("SolbeNix.ErrorHandling").GetField("pErrorLog", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Assert.True(CType(errorLog, gardaLor.ErrorDialog).Visible)
    End Sub

    <Fact>
    Public Sub BrowseAllListsEveryLayerButMaps()
        ' Given no steps, WithDialogs only keeps the timer running, so an unexpected dialog is
        ' closed after the 20-second wait instead of hanging the test.
        LoginTests.WithDialogs(AddressOf Basic().btnBrowse.PerformClick)
        Assert.Equal({"Boston Orthophoto 2008", "Boston Roads 2005", "Cambridge Buildings 2010", "Massachusetts Towns 2000",
                      "New England Elevation 2003", "United States Rivers 2000", "World Cities 2000"}, Titles())
        ' The count shown must agree with the seven rows.
        Assert.Equal("(7 layers were found)", GlobalVars.FormFrmResults.txtLayerCount.Text)
        Assert.True(GlobalVars.FormFrmResults.Visible)
    End Sub

    <Fact>
    Public Sub ResultsFormAddsViewsHelpsSearchesAgainAndSearchesTheMap()
        ' The record is set before any click that starts the browser.
        Dim record As String = AddInTests.RecordBrowser()
        LoginTests.WithDialogs(AddressOf Basic().btnBrowse.PerformClick)
        Dim results As frmResults = GlobalVars.FormFrmResults
        ' With no row selected, Add to Map must warn instead of adding.
        Grid().ClearSelection()
        LoginTests.WithDialogs(AddressOf results.cmdAddToMAp.PerformClick, Dialogs.Answer("OK"))
        Assert.StartsWith("Please select one or more layers", Dialogs.Messages.Single())
        ' Selects exactly the two titles named, deselecting every other row.
        For Each row As DataGridViewRow In Grid().Rows
            row.Selected = {"Boston Orthophoto 2008", "Massachusetts Towns 2000"}.Contains(CStr(row.Cells(0).Value))
        Next
        results.cmdAddToMAp.PerformClick()
        ' The names are sorted because the order layers reach the map is not checked.
        Assert.Equal({"SDE.BOSTON_ORTHO_2008", "SDE.MA_TOWNS_2000"}, Layers().OrderBy(Function(n) n))
        ' IndexOf finds where the orthophoto went, and it must be a raster layer.
        Assert.IsType(Of RasterLayer)(App.Map.get_Layer(Layers().ToList().IndexOf("SDE.BOSTON_ORTHO_2008")))
        results.cmdViewMetadata.PerformClick()
        results.cmdHelp.PerformClick()
        ' Three addresses are expected: one metadata page for each selected row plus the help
        ' page. They are sorted because the browser processes can finish in any order.
        LoginTests.WaitFor(Function() File.Exists(record) AndAlso File.ReadAllLines(record).Length = 3)
        Assert.Equal({"http://geodata.example:8080/catalog/metadataDisplay.jsp?XSLTLayerName=SDE.BOSTON_ORTHO_2008",
                      "http://geodata.example:8080/catalog/metadataDisplay.jsp?XSLTLayerName=SDE.MA_TOWNS_2000",
                      "http://library.example/gis/data/repository/geodatahelp.html"}, File.ReadAllLines(record).OrderBy(Function(l) l))
        File.Delete(record)
        ' Search Again swaps the forms: the basic one shows, the results hide.
        results.cmdSearchAgain.PerformClick()
        Assert.True(GlobalVars.FormfrmBasic.Visible)
        Assert.False(results.Visible)
        ' Spatial search on an empty map: the message, then the two reference layers.
        App = New MxApplication()
        AppRef.Running = App
        ' Shown again because Search Again hid it.
        results.Show()
        LoginTests.WithDialogs(AddressOf results.cmdSpatialSearch.PerformClick, Dialogs.Answer("OK"))
        Assert.StartsWith("You need to have at least one layer in your map", Dialogs.Messages.Last())
        Assert.Equal({"PATRON.INT_A1CTRY_2000", "PATRON.US_A1STA_2000"}, Layers())
    End Sub

    <Fact>
    Public Sub AdvancedQueryJoinsRowsWithAndOrAndNot()
        ' Places "massachusetts" and geometry "polygon", through the where clause (not the inline view).
        For Each c In {("AND", "Cambridge Buildings 2010|Massachusetts Towns 2000"),
                       ("OR", "Boston Orthophoto 2008|Boston Roads 2005|Cambridge Buildings 2010|Massachusetts Towns 2000"),
                       ("AND NOT", "Boston Orthophoto 2008|Boston Roads 2005")}
            ' Macro takes the ProgId, the method name and then its arguments as strings: the row
            ' types and row texts separated by ";", the joining operator, and three flags; True
            ' means success.
            Assert.Equal(True, Macro(Loader, "RunAdvancedQuery", "Place;Geometry", "massachusetts;polygon", c.Item1, "False", "False", "False"))
            Assert.Equal(c.Item2, String.Join("|", Titles()))
        Next
        ' The default inline view holds the catalogue's columns, filesize among them.
        LoginTests.WithDialogs(Sub() Assert.Equal(True, Macro(Loader, "RunAdvancedQuery", "Place;Geometry", "massachusetts;polygon", "AND", "False", "False")))
        Assert.Equal("Cambridge Buildings 2010|Massachusetts Towns 2000", String.Join("|", Titles()))
        ' An unknown operator such as XOR gives an empty statement.
        Assert.Equal("", Macro(Loader, "CombineQueries", "select 1", "select 2", "XOR"))
        ' A row that gives no statement ends the query with its failure code, in a basic query too.
        LoginTests.WithDialogs(Sub() Assert.Equal(False, Macro(Loader, "RunAdvancedQuery", "Place;Title", "boston; ", "AND", "False", "False", "False")), Dialogs.Answer("OK"))
        ' The bad year brings two boxes in this order: the year warning, then the failure with
        ' code 2.
        LoginTests.WithDialogs(Sub() Assert.Equal(False, Macro(Loader, "RunBasicQuery", "Content Year", "19x5", "False", "False", "False")), Dialogs.Answer("OK"), Dialogs.Answer("OK"))
        Assert.Equal({"Failed to create SQL statement (code = 1)", "Please enter a valid year in YYYY format.", "Failed to create SQL statement (code = 2)"}, Dialogs.Messages)
    End Sub

    <Fact>
    Public Sub ComCallableClassesAnswerByProgId()
        ' CreateSQLQuery returns a Short code: 1 for blank text, 3 for a Subjects search on
        ' "roads" (no message), and 2 with a warning for a bad year, as the next call shows.
        Assert.Equal(New Object() {1S, 3S}, {Macro(Loader, "CreateSQLQuery", "Keyword", " ", "False"), Macro(Loader, "CreateSQLQuery", "Subjects", "roads", "False")})
        LoginTests.WithDialogs(Sub() Assert.Equal(CObj(2S), Macro(Loader, "CreateSQLQuery", "Content Year", "19x5", "False")), Dialogs.Answer("OK"))
        Assert.Equal("Please enter a valid year in YYYY format.", Dialogs.Messages.Single())
        ' Uncertain layers: raster first, then vector.
        Assert.Equal(True, Macro("clsGrabbingData_NET.clsGrabbingData", "GrabLayer", "SDE.NE_ELEVATION_2003", "uncertain"))
        ' The map keeps the order of the calls: the elevation as a raster, then the cities as a
        ' feature layer.
        Assert.Equal(True, Macro("clsGrabbingData_NET.clsGrabbingData", "GrabLayer", "SDE.WORLD_CITIES_2000", "uncertain"))
        Assert.Equal({"SDE.NE_ELEVATION_2003", "SDE.WORLD_CITIES_2000"}, Layers())
        Assert.IsType(Of RasterLayer)(App.Map.get_Layer(0))
        Assert.IsType(Of FeatureLayer)(App.Map.get_Layer(1))
        ' Neither raster nor vector: the vector failure is reported and False returned.
        LoginTests.WithDialogs(Sub() Assert.Equal(False, Macro("clsGrabbingData_NET.clsGrabbingData", "GrabLayer", "SDE.NO_SUCH_LAYER", "uncertain")), Dialogs.Answer("OK"))
        ' The reported failure must name the missing layer.
        Assert.Contains("NO_SUCH_LAYER", Dialogs.Messages.Last())
        ' The map's extent over Boston in Web Mercator, projected to NAD83 for the search.
        App.Map.Extent = New Envelope With {.XMin = -7925948, .YMin = 5206024, .XMax = -7903684, .YMax = 5228627}
        App.Map.SpatialReference = New MapSpatialReference(3857)
        ' RunMapQuery takes no arguments; it works from the extent and spatial reference of the
        ' running map, which is App since the constructor.
        Assert.Equal(True, Macro(Loader, "RunMapQuery"))
        Assert.Equal({"Boston Orthophoto 2008", "Boston Roads 2005", "Cambridge Buildings 2010", "Massachusetts Towns 2000"}, Titles())
        ' The same area in NAD83 degrees.
        App.Map.Extent = New Envelope With {.XMin = -71.2, .YMin = 42.3, .XMax = -71.0, .YMax = 42.45}
        App.Map.SpatialReference = New MapSpatialReference(4269)
        ' Both extents, in Web Mercator and in NAD83 degrees, must give the same four titles.
        LoginTests.WithDialogs(Sub() Assert.Equal(True, Macro(Loader, "RunMapQuery")))
        Assert.Equal({"Boston Orthophoto 2008", "Boston Roads 2005", "Cambridge Buildings 2010", "Massachusetts Towns 2000"}, Titles())
        ' The login class also answers by ProgId: SDELogin returns a workspace, and LoginProcess
        ' returns True.
        Assert.IsAssignableFrom(Of ESRI.ArcGIS.Geodatabase.IWorkspace)(Macro("clsSDELogin_NET.clsSDELogin", "SDELogin", Environment.GetEnvironmentVariable("SDE_USER"), Environment.GetEnvironmentVariable("SDE_PASSWORD")))
        Assert.Equal(True, Macro("clsSDELogin_NET.clsSDELogin", "LoginProcess"))
    End Sub

    <Fact>
    Public Sub MessageLogHoldsTheSqlOfEachSearch()
        ' Two loads into the results table, a keyword search and a browse, so the log must hold
        ' "In LoadResultsTable:" exactly twice.
        Search(Basic(), "Keyword", "roads")
        LoginTests.WithDialogs(AddressOf Basic().btnBrowse.PerformClick)
        Dim log As String = GlobalVars.FormfrmMessageLog.txtLog.Text
        Assert.Contains("Search Type: 'Keyword', Search Text: 'roads'", log)
        ' The keyword is upper-cased and matched with LIKE, using a backslash as the escape
        ' character.
        Assert.Contains("UPPER(t.keyword) LIKE 'ROADS' ESCAPE '\'", log)
        ' Splitting on the marker gives one part more than the number of times it occurs: three
        ' parts for two occurrences.
        Assert.Equal(2, log.Split({"In LoadResultsTable:"}, StringSplitOptions.None).Length - 1)
    End Sub

    ''' <summary>
    ''' The basic search form as the results form's Search Again shows it, then activated as the
    ''' window manager would (Xvfb has none; activation fills the publisher list).
    ''' </summary>
    Private Shared Function Basic() As FrmBasic
        ' The results form is made once and reused; Search Again hides it and shows the basic form
        ' held in GlobalVars.FormfrmBasic.
        If GlobalVars.FormFrmResults Is Nothing Then GlobalVars.FormFrmResults = New frmResults()
        GlobalVars.FormFrmResults.Show()
        GlobalVars.FormFrmResults.cmdSearchAgain.PerformClick()
        ' OnActivated is protected, so it is invoked by reflection to raise the Activated event on
        ' the basic form.
        GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(GlobalVars.FormfrmBasic, {EventArgs.Empty})
        Return GlobalVars.FormfrmBasic
    End Function

    ''' <summary>Fills the form as a user does and clicks Search, with the dialog steps given.</summary>
    Private Shared Sub Search(form As FrmBasic, type As String, text As String, Optional anyAll As String = "All of these terms",
                              Optional geometry As String = Nothing, Optional spatial As Boolean = False, Optional dialog As Func(Of Form, Boolean) = Nothing)
        ' The same text goes into the search text, the publisher combo and, unless a geometry is
        ' given, the geometry combo, so whichever control the search type reads holds it.
        form.cboSearchType.SelectedItem = type
        form.txtSearchText.Text = text
        form.cboPublisherChoices.Text = text
        form.cboGeometryChoices.Text = If(geometry, text)
        ' An empty anyAll leaves the combo as the form set it.
        If anyAll <> "" Then form.cboSeachAnyAll.Text = anyAll
        form.chkUseGeometryToo.Checked = geometry IsNot Nothing
        form.chkUseSpatialSearch.Checked = spatial
        ' No dialog gives an empty step list, so any message box is left to the 20-second timeout.
        LoginTests.WithDialogs(AddressOf form.btnSearch.PerformClick, If(dialog Is Nothing, New Func(Of Form, Boolean)() {}, {dialog}))
    End Sub

    ''' <summary>One call by ProgId through the host's macro facility.</summary>
    Private Shared Function Macro(ParamArray args() As String) As Object
        ' RunMacro is given the ProgId, the method name and the arguments, all as strings, and
        ' returns whatever the method returns.
        Return Program.RunMacro(args)
    End Function

    Private Shared Function Grid() As DataGridView
        ' Controls(name) looks only among the form's direct children, so the grid is expected to
        ' sit directly on the form.
        Return CType(GlobalVars.FormFrmResults.Controls("dgvSearchResults"), DataGridView)
    End Function

    Private Shared Function Titles() As String()
        ' The first cell of each row is the layer title, read in grid order.
        Return Grid().Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
    End Function

    Private Function Layers() As String()
        ' Layer names in map order, index 0 first.
        Return Enumerable.Range(0, App.Map.LayerCount).Select(Function(i) App.Map.get_Layer(i).Name).ToArray()
    End Function
End Class
