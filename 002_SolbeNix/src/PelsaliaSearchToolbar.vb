' Defines a COM-visible toolbar for the ArcGIS desktop host. Its fixed GUIDs identify the class.
' The register and unregister hooks add or remove its CLSID in the MxCommands and MxCommandBars
' categories so the host can list it. The constructor fills the bar with three commands named by
' ProgID. Caption is the title users see, and Name is the identifier the host uses.
Option Explicit On

Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.Framework
Imports System
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.ADF.BaseClasses

''' <summary>
''' Changing any of these GUIDs makes this a different COM class, so existing registrations keyed to
''' the old CLSID stop matching.
''' </summary>
<ComClass(PelsaliaSearchToolbar.ClassId, PelsaliaSearchToolbar.InterfaceId, PelsaliaSearchToolbar.EventsId), _
 ProgId("SolbeNix_V2.PelsaliaSearchToolbar")> _
Public NotInheritable Class PelsaliaSearchToolbar : Inherits BaseToolbar

#Region "COM GUIDs"
  Public Const ClassId As String = "b12763ec-8610-4243-87c9-b028f6e4b9eb"
  Public Const InterfaceId As String = "0eda8663-11cf-4025-a581-8f966202ba6e"
  Public Const EventsId As String = "68464384-ef81-4812-8d91-74c742e9b3b2"
#End Region

#Region "COM Registration Function(s)"
  <ComRegisterFunction(), ComVisibleAttribute(False)> _
  Public Shared Sub RegisterFunction(ByVal registerType As System.Type)
    ' Required for ArcGIS Component Category Registrar support
    ArcGISCategoryRegistration(registerType)

    'Add any COM registration code after the ArcGISCategoryRegistration() call

  End Sub

  <ComUnregisterFunction(), ComVisible(False)> _
  Public Shared Sub UnregisterFunction(ByVal registerType As System.Type)
    ' Required for ArcGIS Component Category Registrar support
    ArcGISCategoryUnregistration(registerType)

    'Add any COM unregistration code after the ArcGISCategoryUnregistration() call

  End Sub

#Region "ArcGIS Component Category Registrar generated code"
  Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As System.Type)
    ' Doubled braces escape to literal braces, so the key becomes
    ' HKEY_CLASSES_ROOT\CLSID\{b12763ec-8610-4243-87c9-b028f6e4b9eb} for this class.
    Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
    MxCommands.Register(regKey)
    MxCommandBars.Register(regKey)

  End Sub
  Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As System.Type)
    Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
    MxCommands.Unregister(regKey)
    MxCommandBars.Unregister(regKey)

  End Sub
#End Region
#End Region

  Public Sub New()
    MyBase.New()

    ' Each string is a ProgID that must be registered for its command to load, and the items
    ' appear on the bar in this order.
    AddItem("clsExtCommand_NET.clsExtCommand")
    AddItem("clsAddLayerFromGeoweb_NET.clsAddLayerFromGeoweb")
    AddItem("clsHelper_NET.clsHelper")

  End Sub

  Public Overrides ReadOnly Property Caption() As String
    Get
      Caption = "Pelsalia Geodata Search Toolbar"
    End Get
  End Property
  Public Overrides ReadOnly Property Name() As String
    Get
      Name = "PelsaliaGeodataSearchTool"
    End Get
  End Property

End Class
