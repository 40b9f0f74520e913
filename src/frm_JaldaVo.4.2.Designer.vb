Partial Class frm_JaldaVo
    Inherits System.Windows.Forms.Form

    Friend WithEvents pic_Zoom As System.Windows.Forms.PictureBox

End Class
