''' <summary>
''' Renderer for the main form's MenuStrip1; the professional renderer draws it as it stands.
''' </summary>
Public Class clsMenuRenderer
    Inherits ToolStripProfessionalRenderer
End Class
