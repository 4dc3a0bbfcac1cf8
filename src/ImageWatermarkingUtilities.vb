' Holds the two enumerations used by the watermark worker: WatermarkType picks text or image
' marking, and WatermarkLocation names nine anchors forming a three-by-three grid.
#If CONFIG = "Debug" Then
Imports System.Diagnostics
#End If
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Public Class ImageWatermarkingUtilities

#Region "Public Enumerated Types"

    Public Enum WatermarkType
        TextWatermark
        ImageWatermark
    End Enum

    Public Enum WatermarkLocation
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

#End Region

End Class
