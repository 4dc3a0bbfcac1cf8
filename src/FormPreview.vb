Public Class FormPreview

End Class
