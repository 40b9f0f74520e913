Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_Save
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is always disposed, even if releasing the
        ' designer components throws.
        Try
            ' Dispose(False) comes from the finalizer, when other managed objects may already be
            ' gone, so components is only touched when disposing is True. It stays Nothing if the
            ' designer added no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call must run last, after this form has released its own components. It
            ' disposes the child controls declared below.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    '''  Konstruktor: Grafik, Startverzeichnis, Startdatei, Startformat, Favoriten und Listen für Mehrfachspeichern
    ''' </summary>
    Public Sub New(ByVal img As Image, ByVal startVerz As String, ByVal startDat As String, ByVal startFormat As String,
                   ByVal saveAs As Boolean, ByVal arrFav As ArrayList, ByVal iconAnzeige As Boolean,
                   ByVal arrMultiImg As List(Of Image), ByVal arrMultiID As List(Of String), ByVal arrMultiPath As List(Of String))
        InitializeComponent()

        _saveAs = saveAs
        _img = img
        _startVerz = startVerz : _startDat = startDat : _startFormat = startFormat
        _arrFav = arrFav
        _arrMultiImg = arrMultiImg : _arrMultiID = arrMultiID : _arrMultiPath = arrMultiPath
        _iconAnzeige = iconAnzeige

        vl = vbNewLine : vl2 = vl & vl : vtr = IO.Path.DirectorySeparatorChar

        'Encoder
        encJPG = frm_SpOpt.GetEncoder(System.Drawing.Imaging.ImageFormat.Jpeg)
        encParamsJPG = New System.Drawing.Imaging.EncoderParameters(1)
        encTIF = frm_SpOpt.GetEncoder(System.Drawing.Imaging.ImageFormat.Tiff)
        encParamsTIF = New System.Drawing.Imaging.EncoderParameters(1)

        'Aktualisierung bis zum Load zurückhalten
        _Initialisierung = True
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chk_MMessage As CheckBox
    Friend WithEvents chk_MAutoOpen As CheckBox
    Friend WithEvents lbl_MNrEinf As Label
    Friend WithEvents lbl_MDatEinf As Label
    Friend WithEvents lbl_MTempl As Label

    ''' <summary>
    ''' At class level, Dim declares a Private field, so fields declared with Dim have the same
    ''' access as those marked Private.
    ''' </summary>
    Dim _saveAs As Boolean
    Private _img As Image
    Private _quGIF As Bitmap 'Grafik Vorschau
    Private colGifTrans As Color 'GIF Transparenzfarbe
    Private colPngTrans As Color 'PNG Transparenzfarbe
    Private _startVerz, _startDat, _startFormat As String 'Startverzeichnis, Start- und Standarddatei, Standardformat

    Private _Initialisierung As Boolean 'Erst nach Einstellen aller Optionen, wenn die Form Single-Instance wird, kann sie bei Aufruf
    'erst aktualisiert werden. Daher muss die Aktualisierung vorher verhindert und nachher erzwungen werden.

    Dim _arrFav As ArrayList 'Array mit Favoritenverzeichnis

    'MultiSpeichern
    Dim _arrMultiImg As List(Of Image) 'Array mit Bildern für Mehrfachspeichern
    ''' <summary>
    ''' This list and the ones around it are separate List(Of T) fields. Nothing in their
    ''' declarations ties their lengths or index order together.
    ''' </summary>
    Dim _arrMultiID As List(Of String) 'Array mit MultiID
    Dim _arrMultiPath As List(Of String) 'Array mit Verzeichnisse für Multispeichern

    Dim _strAendDatei As String

    Dim _iconAnzeige As Boolean 'Variable für die Abfrage ob die Iconsgröße sich verändert hat

    'Eigener Datei-Filter
    Private boolFilter As Object

    'Sortierspalte der Dateiliste
    Dim _sort_column As Integer

    'Sortierreihenfolge der Dateiliste
    Dim _sort_order As SortOrder

    'Encoder
    Dim encJPG As System.Drawing.Imaging.ImageCodecInfo
    ''' <summary>
    ''' The encoder parameters are kept next to the codec they are passed with. The JPG pair and the
    ''' TIF pair are separate, so settings for one format do not affect the other.
    ''' </summary>
    Dim encParamsJPG As System.Drawing.Imaging.EncoderParameters
    Dim encTIF As System.Drawing.Imaging.ImageCodecInfo
    Dim encParamsTIF As System.Drawing.Imaging.EncoderParameters

    Private _w, _h As Integer

    'Verzeichnisse
    Private _verzEingabe As Boolean 'Dient zur Steuerung beim Beschreiben der Combobox
    ''' <summary>
    ''' Both fields start at their defaults: False for _verzEingabe and 0 for _verzPos. A saved
    ''' index of 0 is therefore the same as nothing being saved yet.
    ''' </summary>
    Private _verzPos As Integer 'Dient dazu, den ausgewählten Index der Verzeichniscombobox zu sichern

    'Multi-Speichern
    Private _intMultiNrPos As Integer 'Dient dazu, den ausgewählten Index der Nummernempfehlung im Mehrfachspeichern zu sichern

    Dim vl As String
    Dim vl2 As String
    Dim vtr As Char
End Class
