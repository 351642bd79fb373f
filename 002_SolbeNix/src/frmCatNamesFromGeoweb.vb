Option Strict Off
Option Explicit On
Imports System.Net
Imports System.IO
Public Class frmCatNamesFromGeoweb
	Inherits System.Windows.Forms.Form
	Const c_sModuleFileName As String = "C:\ZENLEBEXWorks\frmCatNamesFromGeoweb.frm"
	Private Sub cmdAddLayers_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddLayers.Click
        'Now check for presence of valid catalog numbers
        If txtPastedCatalogNames.Text.IndexOf("layer") < 0 And Not txtPastedCatalogNames.Text.StartsWith("http://goo.gl/") Then
            MsgBox("You need to input a valid 'shared' URL from http://web.mit.edu/geoweb", MsgBoxStyle.Critical, "Warning")
            Exit Sub
        End If
        Try
            'Check for presence of a google shortcode from lengthened up URL that matches shortUrl value in json
            Dim strWholeGeoWebUrl As String = ""
            If txtPastedCatalogNames.Text.StartsWith("http://goo.gl/") Then
                Dim request As WebRequest = WebRequest.Create("https://www.googleapis.com/urlshortener/v1/url?shortUrl=" + txtPastedCatalogNames.Text)
                Dim response As HttpWebResponse = request.GetResponse()
                Dim dataStream As Stream = response.GetResponseStream()
                Dim reader As New StreamReader(dataStream)
                'We want to read the 4th line of the json to get the longer url
                For i As Integer = 1 To 4
                    ' Only the last of the four lines read is kept, so this relies on the long URL
                    ' sitting alone on the fourth line of the response.
                    strWholeGeoWebUrl = reader.ReadLine()
                Next i
                reader.Close()
                dataStream.Close()
                response.Close()
            Else
                strWholeGeoWebUrl = txtPastedCatalogNames.Text
            End If
            'shorten this text by 'layer=' happens at character 85
            Dim geowebData As New clsGrabbingData
            Dim firstCharacterOfUrl As Integer = strWholeGeoWebUrl.IndexOf("layer")
            Dim strRestOfUrl As String = strWholeGeoWebUrl.Substring(firstCharacterOfUrl)
            Dim intlayerPosInStr As Short = -1
            Dim intAmpersandPosInStr As Short = -1
            Dim sLayerPiece As String
            Dim sCatN As String
            Dim tmpResultsTable As New clsLoadResultsTable
            Dim bGeoWebSuccess As Boolean = False
            Dim bCartHasMaps As Boolean = False
            Dim bCartHasInvalids As Boolean = False
            'Now parse out layer pieces (there may be many layers in the full url this way
            Do Until strWholeGeoWebUrl = "" OrElse strWholeGeoWebUrl.Substring(0, 3) = "min"
                ' InStr positions are 1-based, so each pass cuts out the piece from "layer" up to
                ' the next "&" and keeps the text after that "&". For "layer=A&layer=B&minx=1" the
                ' passes give "layer=A", then "layer=B", then the loop stops because the text now
                ' starts with "min". The "&" is looked for after "layer", so parameters before it
                ' are passed over; a last layer with no "&" after it takes the rest and ends the loop.
                intlayerPosInStr = InStr(strWholeGeoWebUrl, "layer")
                intAmpersandPosInStr = InStr(intlayerPosInStr, strWholeGeoWebUrl, "&")
                If intAmpersandPosInStr > 0 Then
                    sLayerPiece = strWholeGeoWebUrl.Substring(intlayerPosInStr - 1, intAmpersandPosInStr - intlayerPosInStr)
                    strWholeGeoWebUrl = strWholeGeoWebUrl.Substring(intAmpersandPosInStr)
                Else
                    sLayerPiece = strWholeGeoWebUrl.Substring(intlayerPosInStr - 1)
                    strWholeGeoWebUrl = ""
                End If
                'Make sure url as PELSALIA.SDE in it. Some online raster URLs may have crept in.  screen for these.
                If sLayerPiece.Contains("PELSALIA.SDE") Then
                    intlayerPosInStr = InStr(sLayerPiece, "PELSALIA.SDE")
                    ' Keeps the piece from "PELSALIA.SDE" to its end. For "layer=PELSALIA.SDE.X"
                    ' the position is 7, giving Substring(6, 14).
                    sCatN = sLayerPiece.Substring(intlayerPosInStr - 1, sLayerPiece.Length - intlayerPosInStr + 1)
                    Dim bGrabLayerSuccess As Boolean = geowebData.GrabLayer(sCatN, "uncertain")
                    'Stats recorder for Geoweb added layer
                    bGeoWebSuccess = tmpResultsTable.Stats_Recorder("Geoweb results", sLayerPiece.Substring(25), "")
                Else
                    ' Other layers in the link are still processed; the warning is shown once
                    ' after the loop.
                    bCartHasInvalids = True
                End If
            Loop
            'We are out of while loop.  Enact alerts if cases 1,4,5 have arisen when examining geoweb string
            If bCartHasMaps Then
                MsgBox("You had maps in your cart.  Maps are either Barton records or uncataloged maps and are not in " & _
                       "digital form and can't be added to your map", MsgBoxStyle.Information, "Warning")
            End If
            If bCartHasInvalids Then
                MsgBox("You had layers from other repositories in your cart.  These can't be added to your map in Arcmap and " & _
                       "must be downloaded from Geoweb before adding to your map.", MsgBoxStyle.Information, "Warning")
            End If
            ' Only reached when nothing threw, so after an error the dialog stays open with its
            ' text.
            Me.Hide()
        Catch excep As Exception
            MsgBox(excep.ToString, MsgBoxStyle.Critical, "Please copy error text and forward to " & GlobalVars.HelpEmail)
        End Try
	End Sub
End Class
