' Example host: a Form with a GMapViewer docked to fill it.
' Command line: latitude longitude [marker ...], each marker "label,colour,longitude,latitude,size".
Module Program

    Sub Main(ByVal args() As String)
        Dim form As New Form()
        Dim viewer As New GMapViewer() With {.Dock = DockStyle.Fill}
        form.Controls.Add(viewer)

        If args.Length >= 2 Then
            ' Val reads the leading number with a dot as the decimal point whatever the current
            ' culture, and gives 0 for text that does not start with a number.
            viewer.Latitude = Val(args(0))
            viewer.Longitude = Val(args(1))
            If args.Length = 2 Then
                viewer.DrawMap()
            Else
                ' Five rows by one column per marker argument: with args "45 9 A,red,9.1,45.4,mid"
                ' the bounds are (4, 0), a single column.
                Dim markers(4, args.Length - 3) As String
                For i = 2 To args.Length - 1
                    Dim fields() As String = args(i).Split(","c)
                    For row = 0 To 4
                        ' The field order maps straight to rows 0 to 4, so an argument with fewer
                        ' than five comma-separated fields throws here.
                        markers(row, i - 2) = fields(row)
                    Next
                Next
                viewer.DrawMap_Markers(markers)
            End If
            Console.WriteLine(viewer.Url)
        End If

        ' Printing again on close shows the address as last changed by the zoom slider.
        AddHandler form.FormClosed, Sub() Console.WriteLine(viewer.Url)
        Application.Run(form)
    End Sub

End Module
