''' <summary>
''' The form every screen inherits: it holds the version label and the size panel that each
''' screen's designer places.
''' </summary>
Public Class BaseForm
End Class
