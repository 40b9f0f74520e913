''' <summary>
''' Declares the public class Frm_ScrArt; this body adds no members or behaviour.
''' </summary>
Public Class Frm_ScrArt

End Class
