Partial Class frm_Opt
    Inherits System.Windows.Forms.Form

End Class
