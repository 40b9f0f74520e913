''' <summary>
''' Undo entry holding the temporary undo and redo file paths and the status values to restore.
''' </summary>
Public Class cls_undo

    ''' <summary>
    ''' This is the only constructor and it sets every field, so the initializer defaults below are
    ''' always replaced when an entry is created.
    ''' </summary>
    Sub New(ByVal undoNr As Integer, ByVal undoID As Byte, ByVal elementKennung As String, ByVal beschreibung As String, ByVal pfadTempUndo As String, ByVal pfadTempRedo As String, ByVal registerStatus As String, ByVal grafikStatus As String, ByVal pfadOri As String)
        ' Each argument is copied into its backing field unchanged and nothing is checked, so
        ' empty or Nothing strings are stored exactly as passed in.
        _undoNr = undoNr
        _undoID = undoID
        _Elementkennung = elementKennung
        _Beschreibung = beschreibung
        _PfadTempUndo = pfadTempUndo
        _PfadTempRedo = pfadTempRedo
        _RegisterStatus = registerStatus
        _GrafikStatus = grafikStatus
        _PfadOri = pfadOri
    End Sub
    ''' <summary>
    ''' Like every property in this class, undoNr is a plain wrapper over its backing field with no
    ''' checks, so any holder of an entry can change it after construction.
    ''' </summary>
    Public Property undoNr() As Integer
        Get
            Return _undoNr
        End Get
        Set(ByVal value As Integer)
            _undoNr = value
        End Set
    End Property
    Private _undoNr As Integer = 0
    ''' <summary>
    ''' Because undoID is a Byte, its value always lies between 0 and 255.
    ''' </summary>
    Public Property undoID() As Byte
        Get
            Return _undoID
        End Get
        Set(ByVal value As Byte)
            _undoID = value
        End Set
    End Property
    Private _undoID As Byte = 0
    Public Property Elementkennung() As String
        Get
            Return _Elementkennung
        End Get
        Set(ByVal value As String)
            _Elementkennung = value
        End Set
    End Property
    Private _Elementkennung As String = "000"
    Public Property Beschreibung() As String
        Get
            Return _Beschreibung
        End Get
        Set(ByVal value As String)
            _Beschreibung = value
        End Set
    End Property
    Private _Beschreibung As String = String.Empty
    ''' <summary>
    ''' Only the path text is kept here; the class itself never creates, reads, copies or deletes
    ''' the file it names.
    ''' </summary>
    Public Property PfadTempUndo() As String
        Get
            Return _PfadTempUndo
        End Get
        Set(ByVal value As String)
            _PfadTempUndo = value
        End Set
    End Property
    Private _PfadTempUndo As String = String.Empty
    ''' <summary>
    ''' The redo path is stored next to the undo path, so a single entry can carry both directions
    ''' of one change.
    ''' </summary>
    Public Property PfadTempRedo() As String
        Get
            Return _PfadTempRedo
        End Get
        Set(ByVal value As String)
            _PfadTempRedo = value
        End Set
    End Property
    Private _PfadTempRedo As String = String.Empty
    ''' <summary>
    ''' RegisterStatus is held as an opaque string that is never parsed in this class, so its format
    ''' is whatever the code creating the entry puts in.
    ''' </summary>
    Public Property RegisterStatus() As String
        Get
            Return _RegisterStatus
        End Get
        Set(ByVal value As String)
            _RegisterStatus = value
        End Set
    End Property
    Private _RegisterStatus As String = String.Empty
    ''' <summary>
    ''' GrafikStatus follows the same rule: any string is accepted and returned unchanged.
    ''' </summary>
    Public Property GrafikStatus() As String
        Get
            Return _GrafikStatus
        End Get
        Set(ByVal value As String)
            _GrafikStatus = value
        End Set
    End Property
    Private _GrafikStatus As String = String.Empty
    ''' <summary>
    ''' PfadOri is stored alongside the two temporary paths and, like them, is only kept as text.
    ''' </summary>
    Public Property PfadOri() As String
        Get
            Return _PfadOri
        End Get
        Set(ByVal value As String)
            _PfadOri = value
        End Set
    End Property
    Private _PfadOri As String = String.Empty
End Class
