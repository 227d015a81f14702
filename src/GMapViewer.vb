''' <summary>
''' Shows a Google Static Maps image in WebBrowser1, built from Latitude, Longitude, Zoom and the
''' control's size. DrawMap or DrawMap_Markers must run first, because they store the request in
''' Url, which the TrackBar1 handler then edits to rezoom.
''' </summary>
Public Class GMapViewer

    Public Property Longitude As Double
    Public Property Latitude As Double
    Public Property CWidth As Integer
    Public Property CLength As Integer
    Public Property Zoom As Integer
    Public Property Url As String = ""

    Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Zoom = 15
        Url = ""
    End Sub

    Sub DrawMap()
        CWidth = WebBrowser1.Width
        CLength = WebBrowser1.Height
        ' Replace turns a comma decimal separator into a period, so a latitude written as 45,5
        ' goes into the query as 45.5.
        Url = "http://maps.google.com/maps/api/staticmap?center=" + Replace(Latitude.ToString(), ",", ".") + "," + Replace(Longitude.ToString(), ",", ".") + "&zoom=" + Zoom.ToString + "&size=" + CWidth.ToString() + "x" + CLength.ToString + "&maptype=hybrid&format=jpg&style=feature:all|element:all&sensor=false"
        WebBrowser1.Navigate(New System.Uri(Url))
    End Sub

    Sub DrawMap_Markers(ByVal markers(,) As String)
        CWidth = WebBrowser1.Width
        CLength = WebBrowser1.Height - 70

        Dim markersQuery As String = ""
        Dim name, color, lat, lng, size As String

        ' Each column of markers is one marker, with rows for label, color, longitude, latitude
        ' and size; ("A","red","9.1","45.4","mid") adds
        ' "&markers=color:red|size:mid|label:A|45.4,9.1".
        For i = 0 To markers.GetLength(1) - 1
            name = markers(0, i)
            color = markers(1, i)
            lng = markers(2, i)
            lat = markers(3, i)
            size = markers(4, i)
            markersQuery = markersQuery + "&markers=color:" + color + "|size:" + size + "|label:" + name + "|" + lat + "," + lng
        Next

        Url = "http://maps.google.com/maps/api/staticmap?center=" + Replace(Latitude.ToString(), ",", ".") + "," + _
        Replace(Longitude.ToString(), ",", ".") + _
        "&zoom=" + Zoom.ToString() + _
        "&size=" + CWidth.ToString() + "x" + CLength.ToString() + "&maptype=hybrid&format=jpg&style=feature:all|element:all&sensor=true"

        Url = Url + markersQuery

        WebBrowser1.Navigate(New System.Uri(Url))
    End Sub

    Private Sub TrackBar1_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar1.ValueChanged
        ' DrawMap and DrawMap_Markers store Url, so the slider does nothing until a map has been drawn.
        If Url = "" Then Exit Sub
        ' Zoom is updated only after this step, so "zoom=" + Zoom still matches the old text in
        ' Url.
        Url = Replace(Url, "zoom=" + Zoom.ToString(), "zoom=" + TrackBar1.Value.ToString())
        Zoom = TrackBar1.Value
        WebBrowser1.Navigate(New System.Uri(Url))
    End Sub

End Class
