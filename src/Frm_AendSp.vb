''' <summary>
''' Declares the class with no members, so it adds no behaviour here.
''' </summary>
Public Class Frm_AendSp

End Class
