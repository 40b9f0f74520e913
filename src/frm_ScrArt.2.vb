''' <summary>
''' Declares the class frm_ScrArt; this declaration adds no members or behavior.
''' </summary>
Public Class frm_ScrArt

End Class
