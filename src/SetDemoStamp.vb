' Draws DEMO VERSION in bold beige at the image's top-left, in place, unless IsCorrectLicenseKey
' accepts the stored key.
Imports System.Drawing
Imports System.Drawing.Text

Module SetDemoStamp

    Public Sub SetDemoStampToPicture(ByRef SourceImage)

        If IsCorrectLicenseKey(My.Settings.LicenseKey) Then Exit Sub
        Dim g As Graphics = Graphics.FromImage(CType(SourceImage, Image))
        g.DrawString("DEMO VERSION", New Font("Verdana", 32, FontStyle.Bold), New SolidBrush(Color.Beige), 0, 0)

    End Sub
End Module
