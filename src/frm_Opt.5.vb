<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Opt
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.

End Class
