' Captures a window handle together with its title, read once in the constructor through
' GetWindowText, and returns that title from ToString. The class also collects Shared Win32
' declarations from user32, gdi32, shell32 and kernel32, grouped as windows, drawing, cursor and
' icon, shell file information, hotkeys and atoms, and memory copying. Several of them come in
' pairs the caller must keep: GetDC with ReleaseDC, RegisterHotKey with UnregisterHotKey,
' GlobalAddAtom with GlobalDeleteAtom, and an icon from SHGetFileInfo with DestroyIcon.
Imports System.Runtime.InteropServices
Imports System.Drawing

Public Class Cls_API
  Public ReadOnly hwnd As IntPtr
  Public ReadOnly title As String
  Public Sub New(hwnd As IntPtr)
    Me.hwnd = hwnd
    ' GetWindowText writes into this string in place through VBByRefStr, so the string must
    ' already be 255 characters long. The fill character is only overwritten space.
    Dim sb As String = New String("x"c, 255)
    ' Returns the number of characters copied, without the terminating null, or 0 for an untitled
    ' window or a bad handle. Because nMaxCount counts the null, at most 254 characters come back.
    Dim LaengeTitel As Integer = GetWindowText(hwnd, sb, 255)
    ' Cuts the buffer to the copied length. A window titled Editor returns 6, and Substring(0, 6)
    ' keeps just that word; a return of 0 gives an empty title.
    title = sb.Substring(0, LaengeTitel)
  End Sub
  Public Overrides Function ToString() As String
    Return title
  End Function
  ''' <summary>
  ''' GetCursorInfo only fills this structure when cbSize has first been set to its marshalled size.
  ''' </summary>
  Public Structure CURSORINFO
    Public cbSize As Integer
    Public flags As Integer
    Public hCursor As IntPtr
    Public ptScreenPos As POINTAPI
  End Structure
  <DllImport("user32.dll")> Public Shared Function CharToOemA(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpszSrc As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpszDst As String) As Long
  End Function
  ''' <summary>
  ''' Bit flags for the fsModifiers argument of RegisterHotKey, combined with Or; for example
  ''' MOD_CONTROL Or MOD_ALT gives &amp;H3.
  ''' </summary>
  Public Enum FsModifiers As Integer
    MOD_ALT = &H1
    MOD_CONTROL = &H2
    MOD_SHIFT = &H4
    MOD_WIN = &H8
  End Enum
  Public Enum GetAncestorConstants
    GA_PARENT = 1
    GA_ROOT = 2
    GA_ROOTOWNER = 3
  End Enum
  Public Enum GetWindowConstants
    GW_HWNDFIRST = 0
    GW_HWNDLAST = 1
    GW_HWNDNEXT = 2
    GW_HWNDPREV = 3
    GW_OWNER = 4
    GW_CHILD = 5
  End Enum
  ''' <summary>
  ''' The hotspot is the point a cursor actually points at. DrawIcon places the image's top-left
  ''' corner at x, y, so drawing a cursor at its screen position means subtracting the hotspot
  ''' first.
  ''' </summary>
  Public Structure ICONINFO
    Public fIcon As Boolean
    Public xHotspot As Integer
    Public yHotspot As Integer
    Public hbmMask As IntPtr
    Public hbmColor As IntPtr
  End Structure
  Public Structure POINTAPI
    Public x As Integer
    Public y As Integer
  End Structure
  Public Structure RECT
    Public Left As Integer
    Public Top As Integer
    Public Right As Integer
    Public Bottom As Integer
  End Structure
  ''' <summary>
  ''' Raster-operation codes for the dwRop argument of BitBlt and StretchBlt. CAPTUREBLT is a flag
  ''' that is Or-ed onto another code, for example SRCCOPY Or CAPTUREBLT.
  ''' </summary>
  Public Enum ROPConstants
    BLACKNESS = &H42
    CAPTUREBLT = &H40000000
    DSTINVERT = &H550009
    MERGECOPY = &HC000CA
    MERGEPAINT = &HBB0226
    NOTSRCERASE = &H1100A6
    NOTSRCCOPY = &H330008
    PATCOPY = &HF00021
    PATINVERT = &H5A0049
    PATPAINT = &HFB0A09
    SRCAND = &H8800C6
    SRCCOPY = &HCC0020
    SRCERASE = &H440328
    SRCINVERT = &H660046
    SRCPAINT = &HEE0086
    WHITENESS = &HFF0062
  End Enum
  ''' <summary>
  ''' TCM_FIRST (&H1300) + 13: fragt den Reiter unter einem Punkt eines TabControls ab.
  ''' </summary>
  Public Const TCM_HITTEST As Integer = &H130D
  Public Enum ShowWindowConstants
    SW_HIDE = 0
    SW_SHOWNORMAL = 1
    SW_NORMAL = 1
    SW_SHOWMINIMIZED = 2
    SW_SHOWMAXIMIZED = 3
    SW_MAXIMIZE = 3
    SW_SHOWNOACTIVATE = 4
    SW_SHOW = 5
    SW_MINIMIZE = 6
    SW_SHOWMINNOACTIVE = 7
    SW_SHOWNA = 8
    SW_RESTORE = 9
    SW_SHOWDEFAULT = 10
    SW_FORCEMINIMIZE = 11
    SW_MAX = 11
  End Enum
  ''' <summary>
  ''' Some names share a value; IDC_ARROW and IDC_APPLICATION are both 32512, so turning a number
  ''' back into a name can yield either one.
  ''' </summary>
  Public Enum WinIcons
    IDC_APPSTARTING = 32650
    IDC_ARROW = 32512
    IDC_CROSS = 32515
    IDC_HELP = 32651
    IDC_IBEAM = 32513
    IDC_NO = 32648
    IDC_SIZEALL = 32646
    IDC_SIZENEWS = 32643
    IDC_SIZENS = 32645
    IDC_SIZEWSE = 32642
    IDC_SIZEWE = 32644
    IDC_UPARROW = 32516
    IDC_WAIT = 32514
    IDC_APPLICATION = 32512
    IDC_ASTERISK = 32516
    IDC_EXCLAMATION = 32515
    IDC_HAND = 32513
    IDC_QUESTION = 32514
    IDC_WINLOGO = 32517
  End Enum
  'Oberflaeche
  <DllImport("user32.dll")> Public Shared Function GetForegroundWindow _
  () As IntPtr
  End Function
  <DllImport("user32.dll")> Public Shared Function GetWindowRect( _
   ByVal hwnd As IntPtr, _
   ByRef lpRect As RECT _
     ) As Integer
  End Function
  <DllImport("user32.dll", EntryPoint:="SendMessageW")> Public Shared Function _
      SendMessage(ByVal hwnd As IntPtr, ByVal msg As Integer, _
                  ByVal wParam As IntPtr, ByRef lParam As Drawing.Point) As Integer
  End Function
  'Darstellung
  <DllImport("user32.dll")> Public Shared Function GetDesktopWindow _
      () As IntPtr
  End Function
  <DllImport("user32.dll")> Public Shared Function SetForegroundWindow _
      (ByVal hwnd As IntPtr) As Boolean
  End Function
  <DllImport("user32.dll")> Public Shared Function ShowWindow _
   (ByVal hwnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
  End Function
  <DllImport("user32.dll")> Public Shared Function WindowFromPoint(ByVal pt As Point) As IntPtr
  End Function
  <DllImport("user32.dll")> Public Shared Function ScreenToClient(ByVal hwnd As IntPtr, ByRef lpPoint As POINTAPI) As Integer
  End Function
  ''' <summary>
  ''' Every device context obtained here must be returned with ReleaseDC using the same hwnd.
  ''' Passing IntPtr.Zero yields the context of the whole screen.
  ''' </summary>
  <DllImport("user32.dll")> Public Shared Function GetDC( _
  ByVal hwnd As IntPtr) As IntPtr
  End Function
  <DllImport("user32.dll")> Public Shared Function ReleaseDC( _
  ByVal hwnd As IntPtr, _
  ByVal hdc As IntPtr) As IntPtr
  End Function
  'Mauszeiger
  <DllImport("user32.dll")> Public Shared Function GetCursorInfo(ByRef pci As CURSORINFO) As Integer
  End Function
  ''' <summary>
  ''' Changes a display counter rather than setting a state. Each True adds one and each False
  ''' subtracts one, and the cursor is visible while the count is 0 or more, so calls must balance.
  ''' </summary>
  <DllImport("user32.dll")> Public Shared Function ShowCursor(ByVal bShow As Boolean) As Integer
  End Function
  <DllImport("user32.dll")> Public Shared Function GetIconInfo(ByVal hIcon As IntPtr, _
  ByRef piconinfo As ICONINFO) As Boolean
  End Function
  <DllImport("user32.dll")> Public Shared Function DrawIcon(ByVal hdc As IntPtr, ByVal x As Integer, ByVal y As Integer, _
 ByVal hIcon As IntPtr) As Boolean
  End Function
  ''' <summary>
  ''' Sequential layout with CharSet.Auto matches the Auto declaration of SHGetFileInfo, so the
  ''' ByValTStr fields marshal as inline 260- and 80-character arrays.
  ''' </summary>
  <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> Public Structure SHFILEINFO
    '
    'erzeugt eine Struktur für Dateiinformationen
    '
    Dim hIcon As IntPtr
    Dim iIcon As Integer
    Dim dwAttributes As Integer
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Dim szDisplayName As String
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Dim szTypeName As String
  End Structure
  ''' <summary>
  ''' Combined with Or for uFlags. SHGFI_ICON is needed for hIcon to be filled, and because
  ''' SHGFI_LARGEICON is 0, the large icon is what you get unless SHGFI_SMALLICON is set.
  ''' </summary>
  Enum SHGetFileInfoConstants
    '
    'Konstanten für Dateiinformationen
    '
    SHGFI_TYPENAME = &H400
    SHGFI_ATTRIBUTES = &H800
    SHGFI_EXETYPE = &H2000
    SHGFI_LARGEICON = &H0
    SHGFI_SMALLICON = &H1
    SHGFI_ICON = &H100
  End Enum
  ''' <summary>
  ''' With SHGFI_ICON, the icon in hIcon belongs to the caller; Cls_FileInfo copies it into a Bitmap
  ''' and then calls DestroyIcon.
  ''' </summary>
  Declare Auto Function SHGetFileInfo Lib "shell32.dll" Alias "SHGetFileInfo" (ByVal pszPath As String, _
    ByVal dwFileAttributes As Integer, _
    ByRef psfi As SHFILEINFO, _
    ByVal cbFileInfo As Integer, _
    ByVal uFlags As Integer) As IntPtr
  Public Declare Auto Function DestroyIcon Lib "user32.dll" Alias "DestroyIcon" (ByVal hicon As IntPtr) As Boolean
  'Hotkey
  Public Declare Function RegisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Integer, _
    ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
  Public Declare Function UnregisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Integer) As Integer
  ''' <summary>
  ''' Each call raises the atom's reference count and needs a matching GlobalDeleteAtom.
  ''' </summary>
  Public Declare Function GlobalAddAtom Lib "kernel32" Alias "GlobalAddAtomA" (ByVal lpString As String) As Short
  Public Declare Function GlobalDeleteAtom Lib "kernel32" (ByVal nAtom As Short) As Short
  Public Declare Function CreateCompatibleBitmap Lib "gdi32.dll" _
   (ByVal hdc As IntPtr, ByVal nWidth As Integer, _
    ByVal nHeight As Integer) As IntPtr
  Public Declare Function SelectObject Lib "gdi32.dll" _
   (ByVal hdc As IntPtr, ByVal hGdiObj As Object) As IntPtr
  Public Declare Function BitBlt Lib "gdi32.dll" _
   (ByVal hdc As IntPtr, ByVal x As Integer, _
    ByVal y As Integer, ByVal nWidth As Integer, _
    ByVal nHeight As Integer, ByVal hSrcDC As IntPtr, _
    ByVal xSrc As Integer, ByVal ySrc As Integer, _
    ByVal dwRop As Integer) As Integer
  Public Declare Function CopyImage Lib "user32.dll" (ByVal hImage As IntPtr, _
                      ByVal uType As Integer, _
                      ByVal cxDesired As Integer, _
                      ByVal cyDesired As Integer, _
                      ByVal fuFlags As Integer) As IntPtr

  Public Declare Function StretchBlt Lib "gdi32.dll" _
  (ByVal hdc As IntPtr, ByVal x As Integer, _
   ByVal y As Integer, ByVal nWidth As Integer, _
   ByVal nHeight As Integer, ByVal hSrcDC As IntPtr, _
   ByVal xSrc As Integer, ByVal ySrc As Integer, _
   ByVal nSrcWidth As Integer, ByVal nSrcHeight As Integer, _
   ByVal dwRop As Integer) As Integer
  Public Declare Unicode Function GetWindowText Lib "user32.dll" Alias "GetWindowTextW" _
 (ByVal hwnd As IntPtr, _
  <MarshalAs(UnmanagedType.VBByRefStr)> _
  ByRef text As String, _
  ByVal nMaxCount As Integer) As Integer
  <DllImport("KERNEL32.DLL", EntryPoint:="RtlMoveMemory", ExactSpelling:=True, SetLastError:=True, CharSet:=CharSet.Auto, CallingConvention:=CallingConvention.StdCall)> _
  Public Shared Sub CopyArrayTo(<InAttribute(), MarshalAsAttribute(UnmanagedType.I4)> ByVal hpvDest As Int32, _
                               <InAttribute(), _
                               OutAttribute()> ByVal hpvSource As Byte(), _
                                               ByVal cbCopy As Int32)
  End Sub
End Class
