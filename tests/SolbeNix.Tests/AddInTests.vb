Imports System.IO
Imports System.Windows.Forms
Imports ArcMap
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.Framework
Imports Xunit

' The forms share one display and the command-bar categories are kept per process.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests of the add-in as the host loads it: its toolbar and menu, the COM registration of its
''' command bars, and the Help command handing its guide to the browser.
''' </summary>
Public Class AddInTests
    ''' <summary>
    ''' The padding spaces are part of each caption, and the assertions compare exactly, so the
    ''' toolbar and the menu must carry the same padded text in this order: search, Geoweb, help.
    ''' </summary>
    Private Shared ReadOnly Captions As String() = {"    Search Metadata   ", "    Data from Geoweb   ", "    Help   "}

    ''' <summary>
    ''' AppRef.Running is set before the window is built and the add-in assembly is loaded, so the
    ''' add-in's commands can reach the application when they are made. A caller passes its own app
    ''' only when it must inspect that map afterwards. The caller disposes the window, as the Using
    ''' blocks here do.
    ''' </summary>
    Friend Shared Function LoadHost(Optional app As MxApplication = Nothing) As HostWindow
        If app Is Nothing Then app = New MxApplication()
        AppRef.Running = app
        Dim window As New HostWindow(app)
        window.LoadAddIn(GetType(PelsaliaSearchToolbar).Assembly)
        Return window
    End Function

    ''' <summary>Points the browser command at record-browser.sh, which adds each address to the file returned.</summary>
    Friend Shared Function RecordBrowser() As String
        ' GetTempFileName creates the file; deleting it keeps only a unique name, so File.Exists
        ' turns True only once the browser script writes there, which is what the tests poll for.
        Dim record As String = Path.GetTempFileName()
        File.Delete(record)
        ' The variable is process-wide, so every browser launch in later tests also writes to this
        ' record until another call replaces it.
        Environment.SetEnvironmentVariable("BROWSER", "sh " & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "record-browser.sh") & " " & record)
        Return record
    End Function

    <Fact>
    Public Sub HostShowsToolbarAndMenuWithTheThreeCommands()
        Using window As HostWindow = LoadHost()
            ' Single() fails the test if the add-in shows no toolbar or more than one; the same
            ' holds for the menu below.
            Dim toolbar As ToolStrip = window.Toolbars.Single()
            Dim menu As ToolStripMenuItem = window.MenuBar.Items.OfType(Of ToolStripMenuItem)().Single()
            Assert.Equal("Pelsalia Geodata Search Toolbar", toolbar.Text)
            Assert.Equal("Pelsalia Geodata Repository Search Tool", menu.Text)
            ' Comparing the two sequences item by item checks the count of commands and their
            ' order as well as their text.
            Assert.Equal(Captions, toolbar.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
            Assert.Equal(Captions, menu.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
            ' The map is empty, and the search command is enabled.
            Assert.True(toolbar.Items(0).Enabled)
            Assert.Equal("Open Metadata Search Form", toolbar.Items(0).ToolTipText)
        End Using
    End Sub

    <Fact>
    Public Sub RegistrationAddsAndRemovesTheClassKeys()
        ' Each key is the CLSID path that the registration function of the class is expected to
        ' add to the per-process category tables.
        Dim toolbarKey As String = "HKEY_CLASSES_ROOT\CLSID\{b12763ec-8610-4243-87c9-b028f6e4b9eb}"
        Dim menuKey As String = "HKEY_CLASSES_ROOT\CLSID\{7376fb80-7355-4a96-90ea-45b26b681ac0}"
        ' The registration functions are called directly with the type, as COM registration would
        ' call them. The toolbar must appear in both tables, the menu only among the command bars.
        PelsaliaSearchToolbar.RegisterFunction(GetType(PelsaliaSearchToolbar))
        dropdownMenu.RegisterFunction(GetType(dropdownMenu))
        Assert.Contains(toolbarKey, MxCommandBars.Keys)
        Assert.Contains(toolbarKey, MxCommands.Keys)
        Assert.Contains(menuKey, MxCommandBars.Keys)
        ' Unregistering must remove every key again, which also leaves the shared tables as they
        ' were for later tests.
        PelsaliaSearchToolbar.UnregisterFunction(GetType(PelsaliaSearchToolbar))
        dropdownMenu.UnregisterFunction(GetType(dropdownMenu))
        Assert.DoesNotContain(toolbarKey, MxCommandBars.Keys)
        Assert.DoesNotContain(toolbarKey, MxCommands.Keys)
        Assert.DoesNotContain(menuKey, MxCommandBars.Keys)
    End Sub

    <Fact>
    Public Sub HelpHandsTheHelpGuideToTheBrowser()
        ' The record is set before the host loads, so the browser launched by the Help click
        ' writes to it.
        Dim record As String = RecordBrowser()
        Using window As HostWindow = LoadHost()
            ' Items(2) is the third caption, Help.
            window.Toolbars.Single().Items(2).PerformClick()
        End Using
        ' The browser runs as a separate process and may write after the click returns, so this
        ' polls up to 100 times at 50 ms, about five seconds. If the file never appears,
        ' ReadAllText throws and the test fails.
        Dim waited As Integer = 0
        While Not File.Exists(record) AndAlso waited < 100
            Threading.Thread.Sleep(50)
            waited += 1
        End While
        ' Trim drops the line break written after the address.
        Assert.Equal("http://docs.example/gis/documentation/Geodata_Repository_Search_Tool_for_ArcGIS_Help_Guide_10_1.pdf", File.ReadAllText(record).Trim())
        File.Delete(record)
    End Sub
End Class
