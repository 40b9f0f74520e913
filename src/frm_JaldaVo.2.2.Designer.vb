Partial Public Class frm_JaldaVo
    Inherits System.Windows.Forms.Form

    Friend WithEvents pic_scr As System.Windows.Forms.PictureBox
End Class
