' Builds a menu for ArcMap that groups the three commands of this tool by ProgId. COM registration
' of the assembly runs RegisterFunction, which records this class's CLSID key in the MxCommandBars
' category, and UnregisterFunction removes that key again. The constructor fills the menu each
' time an instance is created.
Imports ESRI.ArcGIS.ADF.BaseClasses
Imports ESRI.ArcGIS.ADF.CATIDs
Imports System.Runtime.InteropServices

<ComClass(dropdownMenu.ClassId, dropdownMenu.InterfaceId, dropdownMenu.EventsId), _
  ProgId("DALVITIXGeodataTool.dropdownMenu")> _
Public NotInheritable Class dropdownMenu
    Inherits BaseMenu

#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "7376fb80-7355-4a96-90ea-45b26b681ac0"
    Public Const InterfaceId As String = "4f0daf67-d0fd-43a7-9dbe-2baac5288c26"
    Public Const EventsId As String = "7dd84f77-48e8-443d-bbea-5d3cee1b6a78"
#End Region

#Region " Component Category Registration "
    <ComRegisterFunction(), ComVisible(False)> _
    Public Shared Sub RegisterFunction(ByVal registerType As System.Type)
        ArcGISCategoryRegistration(registerType)
    End Sub

    <ComUnregisterFunction(), ComVisible(False)> _
    Public Shared Sub UnregisterFunction(ByVal registerType As System.Type)
        ArcGISCategoryUnregistration(registerType)
    End Sub

    Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As System.Type)
        ' The triple braces yield literal braces around the GUID. For this class the key becomes
        ' HKEY_CLASSES_ROOT\CLSID\{7376fb80-7355-4a96-90ea-45b26b681ac0}, the ClassId declared
        ' above.
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommandBars.Register(regKey)
    End Sub

    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As System.Type)
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommandBars.Unregister(regKey)
    End Sub

#End Region

    Public Sub New()
        MyBase.New()

        ' Items appear in the order they are added. Each string must equal a ProgId attribute on a
        ' command class, here clsExtCommand, clsAddLayerFromGeoweb and clsHelper.
        MyBase.AddItem("clsExtCommand_NET.clsExtCommand")
        MyBase.AddItem("clsAddLayerFromGeoweb_NET.clsAddLayerFromGeoweb")
        MyBase.AddItem("clsHelper_NET.clsHelper")
    End Sub

    Public Overrides ReadOnly Property Caption() As String
        Get
            Return "Pelsalia Geodata Repository Search Tool"
        End Get
    End Property

    Public Overrides ReadOnly Property Name() As String
        Get
            Return "dropdownMenu"
        End Get
    End Property

End Class
