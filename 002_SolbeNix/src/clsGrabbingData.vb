Option Explicit On

Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports System.Runtime.InteropServices

''' <summary>
''' COM clients create this class by this ProgId, so renaming it breaks any late-bound lookup that
''' uses the string.
''' </summary>
<ProgId("clsGrabbingData_NET.clsGrabbingData")> _
Public Class clsGrabbingData
    Const c_sModuleFileName As String = "C:\DevFiles\clsGrabbingData.cls"
    ''' <summary>
    ''' This process receives a layer catalog name and a data type.  Then it opens it.  If it is Vector or Raster, it opens
    ''' straight from SDE.  If the datatype is unknown is goes through two different passes.  The one sucssful load wins.
    ''' </summary>
    ''' <param name="CatalogName">This is the name of the file we have been asked to load.
    ''' </param>
    ''' <param name="theDataType">This is the type of data we have been asked to open - It can be "Raster",  
    ''' a vector type ("Point", "Polyline", "Line", "Polygon"), each also in the catalogue's lower case, or "uncertain".  DataTypes unknown are given a special
    ''' designation as uncertain.  This routine passes over uncertains two times, making sure it loads the correct data.
    ''' </param>
    ''' <returns>True if successful, false otherwise</returns>
    Public Function GrabLayer(ByRef CatalogName As String, _
        ByRef theDataType As String) As Boolean

        Dim theDataset As IDataset
        Dim GoWeb_Check As Boolean
        'Grab the current ArcMap application and map object

        Dim theApp As ESRI.ArcGIS.Framework.IApplication
        Dim theDoc As ESRI.ArcGIS.ArcMapUI.IMxDocument
        Dim pMap As ESRI.ArcGIS.Carto.IMap

        Try
            ' The application reference is created only while theAppReference is Nothing. Later
            ' calls reuse the stored reference.
            If theAppReference Is Nothing Then
                ' AppRef returns the ArcMap application that hosts this code.
                Dim theArcMap As Object = CreateObject("esriFramework.AppRef")
                theAppReference = CType(theArcMap, ESRI.ArcGIS.Framework.IApplication)
            End If
            theApp = theAppReference
            theDoc = DirectCast(theApp.Document, ESRI.ArcGIS.ArcMapUI.IMxDocument)
            pMap = theDoc.FocusMap
        Catch ex As Exception
            ' Leaving here returns the default False before any data type is tried.
            MsgBox(ex.ToString, vbCritical, "Please copy and forward to " & HelpEmail)
            Exit Function
        End Try

        '####### Jan 2012 - Make all attempts for Rasters, Uncertains and Vectors ########

        GoWeb_Check = False

        ' A data type matching none of these cases falls through, so the function returns False
        ' and shows no message.
        Select Case theDataType
            Case "Raster", "raster"
                Dim theRasterDataset As IRasterDataset
                Dim theRasterLayer As IRasterLayer
                Try
                    ' Replace removes every occurrence of "PELSALIA.", not only a leading one, so
                    ' a name containing that text elsewhere is changed too. openSDERasterWorkspace
                    ' is set by SDELogin. Without a login this call throws and the Catch reports
                    ' it.
                    theRasterDataset = openSDERasterWorkspace.OpenRasterDataset(CatalogName.Replace("PELSALIA.", ""))
                    If theRasterDataset Is Nothing Then
                        GrabLayer = False
                        Exit Function
                    End If
                    theRasterLayer = New ESRI.ArcGIS.Carto.RasterLayer
                    theRasterLayer.CreateFromDataset(theRasterDataset)
                    pMap.AddLayer(theRasterLayer)
                    ' Refreshing after AddLayer draws the new layer at once.
                    theDoc.ActiveView.Refresh()
                    GrabLayer = True
                Catch ex As Exception
                    ' GrabLayer was never set True on this path, so the caller gets False.
                    MsgBox(ex.ToString, vbCritical, "Please copy and forward to " & HelpEmail & ", include Raster Failure")
                    Exit Function
                End Try

            Case "Point", "Polyline", "Line", "Polygon", "point", "polyline", "line", "polygon"
                Dim theFeatureClass As IFeatureClass
                Dim theFeatureLayer As IFeatureLayer
                Dim theFeatureWorkspace As IFeatureWorkspace
                Try
                    theFeatureWorkspace = openSDEWorkspace
                    theFeatureClass = theFeatureWorkspace.OpenFeatureClass(CatalogName.Replace("PELSALIA.", ""))
                    If theFeatureClass Is Nothing Then
                        GrabLayer = False
                        Exit Function
                    End If
                    theFeatureLayer = New ESRI.ArcGIS.Carto.FeatureLayer
                    theFeatureLayer.FeatureClass = theFeatureClass
                    theDataset = CType(theFeatureClass, IDataset)
                    ' The layer takes the dataset's name, so the table of contents shows the
                    ' database name.
                    theFeatureLayer.Name = theDataset.Name
                    pMap.AddLayer(theFeatureLayer)
                    theDoc.ActiveView.Refresh()
                    GrabLayer = True
                Catch ex As Exception
                    MsgBox(ex.ToString, vbCritical, "Please copy and forward to " & HelpEmail & ", include Vector Failure")
                    Exit Function
                End Try

                ' Now trying to load both
            Case "uncertain"
                'This is going to get complicated.  
                Dim theRasterDataset As IRasterDataset
                Dim theRasterLayer As IRasterLayer
                Dim theFeatureClass As IFeatureClass
                Dim theFeatureLayer As IFeatureLayer
                Dim theFeatureWorkspace As IFeatureWorkspace
                Try
                    ' For "uncertain" the raster open runs first. Any exception on that path sends
                    ' control to the vector attempt in the Catch, including one thrown by AddLayer
                    ' or Refresh after the raster opened.
                    theRasterDataset = openSDERasterWorkspace.OpenRasterDataset(CatalogName.Replace("PELSALIA.", ""))
                    If theRasterDataset Is Nothing Then
                        GrabLayer = False
                        Exit Function
                    End If
                    theRasterLayer = New ESRI.ArcGIS.Carto.RasterLayer
                    theRasterLayer.CreateFromDataset(theRasterDataset)
                    pMap.AddLayer(theRasterLayer)
                    theDoc.ActiveView.Refresh()
                    GrabLayer = True

                Catch ex As Exception
                    'If we get to this place we know the Raster portion just failed. 
                    'We now know it is a Vector, since that was the main reason we failed

                    GoWeb_Check = True
                    ' Now, try vector

                    theFeatureWorkspace = openSDEWorkspace
                    ' This vector attempt runs inside the Catch block, so it has a handler of its
                    ' own: a failure is reported as in the vector case and the caller gets False.
                    Try
                        theFeatureClass = theFeatureWorkspace.OpenFeatureClass(CatalogName.Replace("PELSALIA.", ""))
                        If theFeatureClass Is Nothing Then
                            GrabLayer = False
                            Exit Function
                        End If
                        theFeatureLayer = New ESRI.ArcGIS.Carto.FeatureLayer
                        theFeatureLayer.FeatureClass = theFeatureClass
                        theDataset = CType(theFeatureClass, IDataset)
                        theFeatureLayer.Name = theDataset.Name
                        pMap.AddLayer(theFeatureLayer)
                        theDoc.ActiveView.Refresh()
                        GrabLayer = True
                    Catch exVector As Exception
                        MsgBox(exVector.ToString, vbCritical, "Please copy and forward to " & HelpEmail & ", include Vector Failure")
                        Exit Function
                    End Try

                End Try

                Try
                    If GoWeb_Check = True Then
                    End If
                Catch ex As Exception
                    MsgBox("It looks like you are trying to add a layer that you don't have permission to load: " & _
                        CatalogName & vbCrLf & ex.ToString, vbCritical, "Please copy and forward to " & HelpEmail & ", include Geoweb Failure")
                    Exit Function
                End Try

        End Select
    End Function
End Class
