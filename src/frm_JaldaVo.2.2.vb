Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Security.Permissions
Imports System.Threading


Partial Public Class frm_JaldaVo
    Inherits System.Windows.Forms.Form

#Region "winapi"


#End Region


#Region "Formular"

#End Region

End Class
