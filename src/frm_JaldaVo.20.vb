Imports System.Threading
Imports System.Drawing.Imaging
Imports System.Xml.XPath


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_JaldaVo
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.

End Class
