' Declares the controls of an options form as one part of a partial Form class, so the types and
' names here must match whatever the designer code creates and places. Each control field is
' Friend and WithEvents, which lets Handles clauses anywhere in this partial class bind to its
' events and lets other code in the assembly reach it. The components field holds an IContainer
' and has no value assigned in this part. The controls cover labels, check boxes, picture boxes,
' group boxes and a NumericUpDown tied to an undo setting.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Frm_Opt
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lbl_ProgRegVorFarbe As System.Windows.Forms.Label
    Friend WithEvents chk_ProgRegVorUnten As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SpIconAnzeige As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_SpDialogIconAnz As System.Windows.Forms.Label
    Friend WithEvents pic_ProgExtVorlage As System.Windows.Forms.PictureBox
    Friend WithEvents pic_AnsRhmIcon As System.Windows.Forms.PictureBox
    Friend WithEvents pic_AnsGitterIcon As System.Windows.Forms.PictureBox
    Friend WithEvents pic_AnsMagRIcon As System.Windows.Forms.PictureBox
    Friend WithEvents pic_AnsMagEIcon As System.Windows.Forms.PictureBox
    Friend WithEvents grp_AnsInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_AnsInfo As System.Windows.Forms.Label
    Friend WithEvents lbl_AllgAutoZurueck As System.Windows.Forms.Label
    Friend WithEvents chk_RueckSetz As System.Windows.Forms.CheckBox
    Friend WithEvents grp_Zuruecksetzen As System.Windows.Forms.GroupBox
    Friend WithEvents grp_AllgUndo As System.Windows.Forms.GroupBox
    Friend WithEvents nup_Undo As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_undo As System.Windows.Forms.Label
    Friend WithEvents grp_OptZurueck As GroupBox
    Friend WithEvents lbl_OptZurueck As Label
    Friend WithEvents chk_AnsZoomVariabel As CheckBox
End Class
