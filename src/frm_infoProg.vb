''' <summary>
''' Hilfe > Info: Programmname, Version, Programmpfad und Pfad der Einstellungen.
''' </summary>
Public Class frm_infoProg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read-only and multiline, so the user can select and copy the paths without changing them.
    ''' </summary>
    Friend WithEvents txt_Info As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill}
    Friend WithEvents btn_OK As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}

    Public Sub New(ByVal prgPfad As String, ByVal settPfad As String)
        Me.Text = "Info"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(420, 160)
        ' With AcceptButton set and the button's DialogResult set to OK, both Enter and a click
        ' close the modal dialog with OK.
        Me.AcceptButton = btn_OK
        ' The name and version come from the assembly running this code, not from the prgPfad
        ' argument.
        Dim prg As Reflection.AssemblyName = Reflection.Assembly.GetExecutingAssembly.GetName
        txt_Info.Text = prg.Name & vbNewLine &
                        "Version " & prg.Version.ToString & vbNewLine & vbNewLine &
                        "Programmpfad: " & prgPfad & vbNewLine &
                        "Einstellungen: " & settPfad
        Me.Controls.Add(txt_Info)
        ' The button is added after the filling text box, so it comes later in the collection and
        ' is docked first; the text box then fills the space above it.
        Me.Controls.Add(btn_OK)
    End Sub
End Class
