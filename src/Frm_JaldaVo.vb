<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_JaldaVo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Integer fields start at 0, so maxUndo and prozessID read as 0 until some code assigns them.
    ''' </summary>
    Private maxUndo As Integer
    Private prozessID As Integer

    '************************************************************************************
    ' Allgemeine Eigenschaften
    '************************************************************************************

    'Pictureboxen
    Private aktReg As TabPage
    ''' <summary>
    ''' Reference fields start as Nothing, so aktReg, aktPnl and aktPic must be assigned before any
    ''' of their members are used.
    ''' </summary>
    Private aktPnl As Panel
    Private aktPic As PixelBox

    '-----------------------------------------------------------------------------------
    ' Eigenschaften Screenshot
    '-----------------------------------------------------------------------------------

    ''' <summary>
    ''' Point is a structure, so assigning mP to mp_Ori copies the coordinates, and later moves of
    ''' mP leave mp_Ori as it was. The same holds for rbPos and rbPos_Ori.
    ''' </summary>
    Private mP, mp_Ori As Point
    ''' <summary>
    ''' Point fields default to (0,0), which equals Point.Empty, so an unset mPos cannot be told
    ''' apart from a real position at the origin.
    ''' </summary>
    Private mPos As Point

    Private rbPos, rbPos_Ori As Point

    ''' <summary>
    ''' Like mPos, rlFK and mPFK start at (0,0) and are copied on assignment, being structures.
    ''' </summary>
    Private rlFK As Point
    Private mPFK As Point

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these items' events with Handles clauses, and assigning a
    ''' different object to such a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents mnu_ScrBereichLinieOhneBer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ScrBereichLinieKeine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ScrBereichLinieLinear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ScrBereichLinieStri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ScrBereichLinieZacke As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ScrBereichLinieWelle As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Despite the tb_ prefix, these two fields are typed as ToolStripMenuItem like the mnu_
    ''' fields, unlike the ToolStripButton tb_ScrBorder.
    ''' </summary>
    Friend WithEvents tb_ScrTbRiss_LiniePunkt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_ScrTbRiss_LinieStriPu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ScrBereichLiniePunkt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ScrBereichLinieStriPu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_HilfeKurzinfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ExScreens As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_ScrMagSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tb_ScrBorder As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnu_ObjUmrahmung As System.Windows.Forms.ToolStripMenuItem

End Class
