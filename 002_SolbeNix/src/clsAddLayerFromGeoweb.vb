' Defines an always-enabled menu command that opens the frmCatNamesFromGeoweb dialog modally.
' ArcGIS reads the fixed ICommand properties to label the item, calls OnCreate to hand over the
' application, and calls OnClick on each selection. The dialog instance lives in
' FormfrmCatNamesFromGeoweb, which is declared outside this class.
Option Explicit On
Option Strict On

Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.SystemUI
Imports System.Runtime.InteropServices


''' <summary>
''' dropdownMenu adds this command by this exact ProgId string, so the two must change together or
''' the menu loses the entry.
''' </summary>
<ProgId("clsAddLayerFromGeoweb_NET.clsAddLayerFromGeoweb")> _
Public Class clsAddLayerFromGeoweb
    Implements ICommand

#Region "Class Members"

    Private m_pApp As IApplication

#End Region

    Private Sub Class_Terminate_Renamed()
        m_pApp = Nothing
    End Sub

#Region "Overridden Class Methods"

    Private ReadOnly Property ICommand_Enabled() As Boolean Implements ESRI.ArcGIS.SystemUI.ICommand.Enabled
        Get
            ' This is always True, so the command can be clicked even before OnCreate has stored
            ' the application.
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
            ICommand_Name = "geodata_AddGeoWeb"
        End Get
    End Property

    Private ReadOnly Property ICommand_Caption() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Caption
        Get
            ICommand_Caption = "    Data from Geoweb   "
        End Get
    End Property

    Private ReadOnly Property ICommand_Tooltip() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Tooltip
        Get
            ICommand_Tooltip = "Add Data found in Geoweb"
        End Get
    End Property

    Private ReadOnly Property ICommand_Message() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Message
        Get
            ICommand_Message = "Add Data found in Geoweb"
        End Get
    End Property

    Private ReadOnly Property ICommand_HelpFile() As String Implements ESRI.ArcGIS.SystemUI.ICommand.HelpFile
        Get
            Dim strTemp As String
            ' strTemp is never assigned, so this returns Nothing and no help file is named.
            ' HelpContextID and Bitmap below likewise return 0 from their unset Integer locals.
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
            ICommand_Category = "geodata"
        End Get
    End Property

    Private Sub ICommand_OnCreate(ByVal hook As Object) Implements ESRI.ArcGIS.SystemUI.ICommand.OnCreate
        ' CType throws InvalidCastException if the hook does not implement IApplication.
        m_pApp = CType(hook, IApplication)

    End Sub

    Sub OnClick() Implements ESRI.ArcGIS.SystemUI.ICommand.OnClick
        ' The form is created on the first click and the same instance is reused while the
        ' variable still holds it. ShowDialog blocks until the user closes it.
        If FormfrmCatNamesFromGeoweb Is Nothing Then
            FormfrmCatNamesFromGeoweb = New frmCatNamesFromGeoweb
        End If
        FormfrmCatNamesFromGeoweb.ShowDialog()
    End Sub


#End Region

End Class
