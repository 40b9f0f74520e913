Partial Class frm_JaldaVo
    Inherits System.Windows.Forms.Form

End Class
