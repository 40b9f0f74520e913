''' <summary>
''' Declares the form class without adding any fields, methods or handlers.
''' </summary>
Public Class frm_AendSp

End Class
