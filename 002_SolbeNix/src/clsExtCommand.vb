' Provides a menu command that makes sure the user is logged in to the SDE geodatabase and then
' opens SearchForm modally. OnCreate must run first: it stores the application, its IMxDocument
' and the focus map, and Enabled reads m_pMap, so querying Enabled earlier raises a
' NullReferenceException. OnClick delegates the login to clsSDELogin.LoginProcess and shows the
' form only when that returns True. The form is kept in FormfrmSearchForm, which is declared
' outside this class.
Option Explicit On
Option Strict On

Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.ADF
Imports System.Runtime.InteropServices

Imports System.Data.OleDb
Imports System.Data.SqlTypes

''' <summary>
''' This ProgId matches the first AddItem string in dropdownMenu, which places this command at the
''' top of that menu.
''' </summary>
<ProgId("clsExtCommand_NET.clsExtCommand")> _
Public Class clsExtCommand
    Implements ICommand


#Region "Class Members"

    Private m_pApp As IApplication
    Private m_pDoc As IMxDocument
    Private m_pMap As IMap
    Private m_pExt As IExtensionConfig


#End Region

#Region "Class Constructor"

    Public Sub New()
        MyBase.New()
        'Will be called when the component is activated.
    End Sub

#End Region

    Private Sub Class_Terminate_Renamed()
        m_pMap = Nothing
        m_pDoc = Nothing
        m_pExt = Nothing
        m_pApp = Nothing
    End Sub

#Region "Overridden Class Methods"

    Private ReadOnly Property ICommand_Enabled() As Boolean Implements ESRI.ArcGIS.SystemUI.ICommand.Enabled
        Get

            ' This returns True for any map whose layer count is zero or more, so an empty map
            ' with 0 layers still enables the command.
            If m_pMap.LayerCount >= 0 Then
                ICommand_Enabled = True
            Else
                ICommand_Enabled = False
            End If

        End Get
    End Property

    Private ReadOnly Property ICommand_Checked() As Boolean Implements ESRI.ArcGIS.SystemUI.ICommand.Checked
        Get
            ICommand_Checked = False
        End Get
    End Property

    Private ReadOnly Property ICommand_Name() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Name
        Get
            ' Name and Category identify the command to ArcGIS. dropdownMenu refers to it by
            ' ProgId, not by this Name.
            ICommand_Name = "DeveloperSamples_SampleExtensionCommand"
        End Get
    End Property

    Private ReadOnly Property ICommand_Caption() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Caption
        Get
            ICommand_Caption = "    Search Metadata   "
        End Get
    End Property

    Private ReadOnly Property ICommand_Tooltip() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Tooltip
        Get
            ICommand_Tooltip = "Open Metadata Search Form"
        End Get
    End Property

    Private ReadOnly Property ICommand_Message() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Message
        Get
            ICommand_Message = "Open the Metadata Search form"
        End Get
    End Property

    Private ReadOnly Property ICommand_HelpFile() As String Implements ESRI.ArcGIS.SystemUI.ICommand.HelpFile
        Get
            Dim strTemp As String
            ' strTemp is unset, so this returns Nothing. HelpContextID and Bitmap return 0 the
            ' same way.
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
            ICommand_Category = "DeveloperSamples"
        End Get
    End Property

    Private Sub ICommand_OnCreate(ByVal hook As Object) Implements ESRI.ArcGIS.SystemUI.ICommand.OnCreate
        m_pApp = CType(hook, IApplication)
        ' This throws InvalidCastException when the host document is not an IMxDocument. The focus
        ' map is read only here, so m_pMap keeps pointing at that map if another map later takes
        ' focus.
        m_pDoc = CType(m_pApp.Document, IMxDocument)
        m_pMap = m_pDoc.FocusMap
        Dim pUID As UID = New UIDClass
    End Sub

    Sub OnClick() Implements ESRI.ArcGIS.SystemUI.ICommand.OnClick

        Dim theLogin As clsSDELogin
        theLogin = New clsSDELogin
        ' LoginProcess returns at once when openSDEWorkspace is already set. Otherwise it
        ' alternates the login dialog with a Yes/No prompt, and it returns False only when the
        ' user answers No while no workspace is open.
        Dim LoginFurther As Boolean = theLogin.LoginProcess

        ' A failed or abandoned login skips both creating and showing the form.
        If LoginFurther = False Then
            Exit Sub
        ElseIf FormfrmSearchForm Is Nothing Then
            FormfrmSearchForm = New SearchForm
        End If

        ' This line is reached only after a successful login, and the form instance is reused
        ' across clicks.
        FormfrmSearchForm.ShowDialog()
    End Sub


#End Region

End Class
