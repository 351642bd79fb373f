' Shared fields hold process-wide state for the add-in: open geodatabase and raster workspaces,
' the kind and text of the last search, references to its forms and the host application. Every
' field starts as Nothing, False or zero until other code assigns it, so readers must check it
' first. Win32HWNDWrapper turns a raw window handle into an IWin32Window so it can be used as a
' dialog owner.
Option Strict Off
Option Explicit On

Imports System.IntPtr
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.Geometry
Public Class GlobalVars
  Public Shared openSDEWorkspace As IWorkspace
  Public Shared openSDEWorkspaceGIS_STATS As IWorkspace
  Public Shared openSDERasterWorkspace As IRasterWorkspaceEx
  Public Shared AnySearchResults As Boolean
  Public Shared LastSearchMethod As String
  'three values of LastBasicType are 1=area, 2=theme and 3=contributor. Also defined in clsMenuBar_NET
  Public Shared LastBasicType As Short
  Public Shared LastBasicText As String
  'four values of LastSearchType are 1=basic, 2=geosearch, 3=browse, and 4=online maps. Also defined in searchform
  Public Shared LastSearchType As Short
  Public Shared CensusState As String
  ''' <summary>
  ''' With no As clause and Option Strict Off, this field is an Object holding a boxed Integer 0.
  ''' </summary>
  Public Shared TheLayerCount = 0 'added for vers 2.0
  Public Shared HelpEmail = "geodata_help@university.example"

  Public Shared FormFrmResults As frmResults
  Public Shared FormfrmMessageLog As frmMessageLog
  Public Shared FormfrmBasic As FrmBasic
  Public Shared FormfrmSearchForm As SearchForm
  Public Shared FormfrmLogin As frmLogin
  Public Shared FormfrmCatNamesFromGeoweb As frmCatNamesFromGeoweb
  Public Shared FormfrmBadLogin As FrmBadLogin

  Public shared theAppReference as IApplication
  Public Shared xmlMetadataArray() as String
End Class

Public Class Win32HWNDWrapper
  Implements System.Windows.Forms.IWin32Window
  Private _hwnd As IntPtr
  ''' <summary>
  ''' Stores the handle unchanged and never releases it.
  ''' </summary>
  Public Sub New(ByVal Handle As IntPtr)
    MyBase.New()
    _hwnd = Handle
  End Sub
  Public ReadOnly Property Handle() As IntPtr _
   Implements System.Windows.Forms.IWin32Window.Handle
    Get
      Handle = _hwnd
    End Get
  End Property
End Class
