Public Class FilterTemperature
    Function Process(ByVal InstImage As Image, ByVal Value As Integer) As Image
        ' The scale of FilterBrightness, where value / 100 is an offset of the full range: 50 adds
        ' 127.5 to red and takes it from blue, which warms the picture, and -50 cools it.
        Dim Offset As Double = Value / 100 * 255
        Return FilterBrightness.AddToChannels(InstImage, -Offset, 0, Offset)
    End Function
End Class
