Imports System.Globalization
Imports System.Threading

Public Class GMapViewerTests

    Private Shared Function NewViewer() As GMapViewer
        Return New GMapViewer() With {.Size = New Size(400, 300)}
    End Function

    Private Shared Function Browser(ByVal viewer As GMapViewer) As WebBrowser
        ' Single throws unless the viewer holds exactly one WebBrowser, so these helpers also
        ' check the control layout.
        Return viewer.Controls.OfType(Of WebBrowser)().Single()
    End Function

    Private Shared Function Slider(ByVal viewer As GMapViewer) As TrackBar
        Return viewer.Controls.OfType(Of TrackBar)().Single()
    End Function

    <Fact>
    Public Sub DrawMap_WritesDotsUnderACommaCultureAndTheBrowsersSize()
        Dim previous = Thread.CurrentThread.CurrentCulture
        ' Italian culture writes decimals with a comma, so this proves the address still uses
        ' dots; Finally restores the thread culture for later tests.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
        Try
            Dim viewer = NewViewer()
            viewer.Latitude = 45.5
            viewer.Longitude = 9.25
            viewer.DrawMap()
            Dim b = Browser(viewer)
            ' A plain map takes the browser's full size, and its zoom starts at 15.
            Assert.Equal(b.Width, viewer.CWidth)
            Assert.Equal(b.Height, viewer.CLength)
            Assert.Contains("center=45.5,9.25&zoom=15&size=" & b.Width & "x" & b.Height & "&", viewer.Url)
        Finally
            Thread.CurrentThread.CurrentCulture = previous
        End Try
    End Sub

    <Fact>
    Public Sub DrawMap_Markers_AddsOneMarkerPerColumnAndLeaves70PixelsBelow()
        Dim viewer = NewViewer()
        viewer.Latitude = 45.5
        viewer.Longitude = 9.25
        viewer.DrawMap_Markers(New String(,) {{"A", "B"}, {"red", "blue"}, {"9.19", "9.2"}, {"45.46", "45.47"}, {"mid", "small"}})
        Dim b = Browser(viewer)
        ' Markers reserve 70 pixels below the map, so a 230-pixel-high browser would request a map
        ' 160 high.
        Assert.Equal(b.Height - 70, viewer.CLength)
        Assert.Contains("&size=" & b.Width & "x" & (b.Height - 70) & "&", viewer.Url)
        ' Each column becomes one markers parameter in column order, with latitude (row 3) written
        ' before longitude (row 2).
        Assert.EndsWith("&markers=color:red|size:mid|label:A|45.46,9.19&markers=color:blue|size:small|label:B|45.47,9.2", viewer.Url)
    End Sub

    <Fact>
    Public Sub ZoomSlider_DoesNothingBeforeAMapThenRewritesTheZoom()
        Dim viewer = NewViewer()
        Dim s = Slider(viewer)
        s.Value = 18
        ' With no map drawn yet, moving the slider leaves both the address and Zoom untouched.
        Assert.Equal("", viewer.Url)
        Assert.Equal(15, viewer.Zoom)

        ' Setting 15 first makes the drawn address contain zoom=15, which the later Replace calls
        ' look for.
        s.Value = 15
        viewer.DrawMap_Markers(New String(,) {{"A"}, {"red"}, {"9.19"}, {"45.46"}, {"mid"}})
        Dim drawn = viewer.Url
        s.Value = 18
        ' Only the zoom value changes and the markers are kept, so redrawing reuses the last
        ' address rather than rebuilding it.
        Assert.Equal(drawn.Replace("zoom=15", "zoom=18"), viewer.Url)
        Assert.Equal(18, viewer.Zoom)
        s.Value = 12
        Assert.Equal(drawn.Replace("zoom=15", "zoom=12"), viewer.Url)
        Assert.Equal(12, viewer.Zoom)
    End Sub

    <Fact>
    Public Sub ZoomSlider_AfterDrawMapRedrawsItsAddressNotAnEarlierMarkersMap()
        Dim viewer = NewViewer()
        viewer.DrawMap_Markers(New String(,) {{"A"}, {"red"}, {"9.19"}, {"45.46"}, {"mid"}})
        viewer.Latitude = 41.9
        viewer.Longitude = 12.5
        viewer.DrawMap()
        Dim drawn = viewer.Url
        ' The slider redraws from the latest plain map, not the marker map drawn before it.
        Slider(viewer).Value = 17
        Assert.Contains("center=41.9,12.5&", drawn)
        Assert.Equal(drawn.Replace("zoom=15", "zoom=17"), viewer.Url)
    End Sub

End Class
