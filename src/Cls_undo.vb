''' <summary>
''' One undo step. It keeps nine values as given, without checks, and null strings are accepted.
''' </summary>
Public Class Cls_undo
  ''' <summary>
  ''' Each field backs exactly one property of the same name without the underscore, and the class
  ''' holds no other state, so one step object never reads or changes another.
  ''' </summary>
  Private _UndoNr As Integer = 0
  Private _UndoID As Byte = 0
  Private _Elementkennung As String = "000"
  Private _Beschreibung As String = String.Empty
  Private _PfadTempUndo As String = String.Empty
  Private _PfadTempRedo As String = String.Empty
  Private _RegisterStatus As String = String.Empty
  Private _GrafikStatus As String = String.Empty
  Private _PfadOri As String = String.Empty

  ''' <summary>
  ''' The field defaults never survive, because this only constructor assigns every field. undoID is
  ''' a Byte, so it is limited to 0 to 255.
  ''' </summary>
  Sub New(ByVal undoNr As Integer, ByVal undoID As Byte, ByVal elementKennung As String, ByVal beschreibung As String,
          ByVal pfadTempUndo As String, ByVal pfadTempRedo As String, ByVal registerStatus As String, ByVal grafikStatus As String, ByVal pfadOri As String)
    ' The assignments do not depend on each other, so their order does not matter; reassigning the
    ' caller's own variables afterwards leaves this step unchanged.
    _UndoNr = undoNr
    _UndoID = undoID
    _Elementkennung = elementKennung
    _Beschreibung = beschreibung
    _PfadTempUndo = pfadTempUndo
    _PfadTempRedo = pfadTempRedo
    _RegisterStatus = registerStatus
    _GrafikStatus = grafikStatus
    _PfadOri = pfadOri
  End Sub

  ''' <summary>
  ''' Nothing here enforces unique or rising numbers, so any ordering of steps must be kept by the
  ''' code that creates and stores these objects.
  ''' </summary>
  Property UndoNr As Integer
    Set(value As Integer)
      _UndoNr = value
    End Set
    Get
      Return _UndoNr
    End Get
  End Property

  Property UndoID As Byte
    Set(value As Byte)
      _UndoID = value
    End Set
    Get
      Return _UndoID
    End Get
  End Property

  Property Elementkennung As String
    Set(value As String)
      _Elementkennung = value
    End Set
    Get
      Return _Elementkennung
    End Get
  End Property

  Property Beschreibung As String
    Set(value As String)
      _Beschreibung = value
    End Set
    Get
      Return _Beschreibung
    End Get
  End Property

  ''' <summary>
  ''' Both temp paths are only text: nothing in this class checks, creates or deletes the files they
  ''' name.
  ''' </summary>
  Property PfadTempUndo As String
    Set(value As String)
      _PfadTempUndo = value
    End Set
    Get
      Return _PfadTempUndo
    End Get
  End Property

  Property PfadTempRedo As String
    Set(value As String)
      _PfadTempRedo = value
    End Set
    Get
      Return _PfadTempRedo
    End Get
  End Property

  Property RegisterStatus As String
    Set(value As String)
      _RegisterStatus = value
    End Set
    Get
      Return _RegisterStatus
    End Get
  End Property

  Property GrafikStatus As String
    Set(value As String)
      _GrafikStatus = value
    End Set
    Get
      Return _GrafikStatus
    End Get
  End Property

  ''' <summary>
  ''' Every property is writable after construction, so a stored step can be altered in place
  ''' through any reference to it.
  ''' </summary>
  Property PfadOri As String
    Set(value As String)
      _PfadOri = value
    End Set
    Get
      Return _PfadOri
    End Get
  End Property

End Class
