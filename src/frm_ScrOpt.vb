''' <summary>
''' Declares the class frm_ScrOpt; its body here holds no members or logic.
''' </summary>
Class frm_ScrOpt
End Class
