' Supplies an always-enabled menu command that opens the tool's help document. ArcGIS reads the
' fixed ICommand properties for the caption and tooltip and passes the application to OnCreate.
' Each selection runs OnClick, which hands a fixed document address to ShellOpenFile.
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Framework
Imports System.Runtime.InteropServices

''' <summary>
''' This ProgId is the third string added by dropdownMenu, so the help entry appears last in that
''' menu.
''' </summary>
<ProgId("clsHelper_NET.clsHelper")> _
Public Class clsHelper
    Implements ESRI.ArcGIS.SystemUI.ICommand

    Private m_pApp As IApplication

    Private Sub Class_Terminate_Renamed()
        m_pApp = Nothing
    End Sub

    Private ReadOnly Property ICommand_Enabled() As Boolean Implements ESRI.ArcGIS.SystemUI.ICommand.Enabled
        Get
            ' The command is always enabled and reads no state, so it works whether or not
            ' OnCreate has run.
            ICommand_Enabled = True
        End Get
    End Property

    Private ReadOnly Property ICommand_Checked() As Boolean Implements ESRI.ArcGIS.SystemUI.ICommand.Checked
        Get
            ICommand_Checked = False
        End Get
    End Property

    Private ReadOnly Property ICommand_Name() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Name
        Get
            ' The Name and the "SolbeNix" Category identify the command to ArcGIS. The menu itself
            ' finds the command by ProgId.
            ICommand_Name = "SolbeNix_Helper"
        End Get
    End Property

    Private ReadOnly Property ICommand_Caption() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Caption
        Get
            ICommand_Caption = "    Help   "
        End Get
    End Property

    Private ReadOnly Property ICommand_Tooltip() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Tooltip
        Get
            ICommand_Tooltip = "Opens Help page in browser"
        End Get
    End Property

    Private ReadOnly Property ICommand_Message() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Message
        Get
            ICommand_Message = "Opens Help page in browser"
        End Get
    End Property

    Private ReadOnly Property ICommand_HelpFile() As String Implements ESRI.ArcGIS.SystemUI.ICommand.HelpFile
        Get
            Dim strTemp As String
            ' The local is never assigned, so this returns Nothing. HelpContextID and Bitmap below
            ' return 0 from their unset Integer locals.
            ICommand_HelpFile = strTemp
        End Get
    End Property

    Private ReadOnly Property ICommand_HelpContextID() As Integer Implements ESRI.ArcGIS.SystemUI.ICommand.HelpContextID
        Get
            Dim lTemp As Integer
            ICommand_HelpContextID = lTemp
        End Get
    End Property

    Private ReadOnly Property ICommand_Bitmap() As Integer Implements ESRI.ArcGIS.SystemUI.ICommand.Bitmap
        Get
            Dim hBmp As Integer
            ICommand_Bitmap = hBmp
        End Get
    End Property

    Private ReadOnly Property ICommand_Category() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Category
        Get
            ICommand_Category = "SolbeNix"
        End Get
    End Property

    Private Sub ICommand_OnCreate(ByVal hook As Object) Implements ESRI.ArcGIS.SystemUI.ICommand.OnCreate
        ' CType throws InvalidCastException when the hook is not an IApplication.
        m_pApp = CType(hook, IApplication)

    End Sub

    Sub OnClick() Implements ESRI.ArcGIS.SystemUI.ICommand.OnClick
        'help file
        Const strHelpURL As String = "http://docs.example/gis/documentation/Geodata_Repository_Search_Tool_for_ArcGIS_Help_Guide_10_1.pdf"
        ' The address goes to ShellOpenFile, a helper outside this class, and its Integer result
        ' is kept in lShell. The command does nothing further after this call.
        Dim lShell As Integer = ShellOpenFile(strHelpURL)
    End Sub

End Class
