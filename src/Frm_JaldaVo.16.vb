Imports System.Drawing.Imaging
Imports System.Security.AccessControl


Partial Public Class Frm_JaldaVo
    Inherits Form

    ''' <summary>
    ''' NONE comes first, so it has the value 0, which is what an unset field of this enum holds.
    ''' </summary>
    Private Enum ScreenShot As Integer
        NONE
        DESKTOP
        FENSTER
        ELEMENT
        BEREICH
        HTML
        ABBRUCH
    End Enum

    ''' <summary>
    ''' NONE is 0 here too, the default of a new field of this type.
    ''' </summary>
    Private Enum GrafikStatus As Integer
        NONE
        GEOEFFNET
        GESPEICHERT
        SCREENSHOT
        AUSZWISCHENABLAGE
        INZWISCHENABLAGE
        GEAENDERT
    End Enum

    ''' <summary>
    ''' Status des Auswahlrahmens (objRb.Status): 2 = erfasst.
    ''' </summary>
    Private Enum AuswahlrahmenStatus As Byte
        Erfassen = 2
    End Enum

    ''' <summary>
    ''' undoID für Undo_speichern, siehe Select Case dort.
    ''' </summary>
    Private Enum UndoMethode As Integer
        UndoFensterLoeschenPosition_minus1 = 1
    End Enum

End Class
