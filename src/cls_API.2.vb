' Declares Win32 functions from user32, gdi32, shell32 and kernel32, with their constants and
' structures, and wraps one top-level window handle. Window, cursor and drawing calls pass handles
' to each other: a device context from GetDC is drawn into with BitBlt, StretchBlt or DrawIcon and
' then returned with ReleaseDC. SHGetFileInfo fills an SHFILEINFO whose icon handle the caller
' frees with DestroyIcon. An instance keeps the handle given to its constructor and reads the
' window caption once, so title does not follow later caption changes.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Public Class cls_API

#Region "Anwendung ---------------------------------------------------------------------------------------------------------------"

    Public Declare Function CharToOemA Lib "user32.dll" (ByVal lpszSrc As String, ByVal lpszDst As String) As Long

    ''' <summary>
    ''' Declared Unicode, so the caption is written as UTF-16 into the string passed ByVal.
    ''' nMaxCount is the buffer size in characters, and the result is the number of characters
    ''' copied, without the terminating null.
    ''' </summary>
    Public Declare Unicode Function GetWindowText Lib "user32.dll" Alias "GetWindowTextW" (ByVal hwnd As IntPtr, ByVal text As String, ByVal nMaxCount As Integer) As Integer
    Public Declare Function GetForegroundWindow Lib "user32.dll" () As IntPtr

    ''' <summary>
    ''' GA_PARENT is set to 1, so the implicit numbering makes GA_ROOT 2 and GA_ROOTOWNER 3.
    ''' </summary>
    Public Enum GetAncestorConstants
        GA_PARENT = 1
        GA_ROOT
        GA_ROOTOWNER
    End Enum

    Public Enum GetWindowConstants
        GW_HWNDFIRST
        GW_HWNDLAST
        GW_HWNDNEXT
        GW_HWNDPREV
        GW_OWNER
        GW_CHILD
    End Enum

    Public Declare Function GetWindowRect Lib "user32.dll" (ByVal hwnd As IntPtr, ByRef lpRect As RECT) As Integer
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessageW" (ByVal hwnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByRef lParam As Point) As Integer

    ''' <summary>
    ''' Several names share a value: SW_NORMAL and SW_SHOWNORMAL are 1, SW_MAXIMIZE and
    ''' SW_SHOWMAXIMIZED are 3, and SW_MAX and SW_FORCEMINIMIZE are 11. Converting a value back to
    ''' text can therefore give either name.
    ''' </summary>
    Enum ShowWindowConstants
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

    Public Declare Function GetDesktopWindow Lib "user32.dll" () As IntPtr
    Public Declare Function SetForegroundWindow Lib "user32.dll" (ByVal hwnd As IntPtr) As Boolean
    Public Declare Function ShowWindow Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
    Public Declare Function WindowFromPoint Lib "user32.dll" (ByVal pt As Point) As IntPtr
    Public Declare Function ScreenToClient Lib "user32.dll" (ByVal hwnd As IntPtr, ByRef lpPoint As POINTAPI) As Integer
    ''' <summary>
    ''' Each DC returned by GetDC must be given back with ReleaseDC for the same hwnd. GetDC with
    ''' IntPtr.Zero returns a DC for the whole screen.
    ''' </summary>
    Public Declare Function GetDC Lib "user32.dll" (ByVal hwnd As IntPtr) As IntPtr
    Public Declare Function ReleaseDC Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal hdc As IntPtr) As IntPtr

    ''' <summary>
    ''' Native rectangle and point layouts with Integer fields in native order. GetWindowRect fills
    ''' Left, Top, Right and Bottom in screen coordinates, so the width is Right minus Left.
    ''' </summary>
    Public Structure RECT : Public Left As Integer : Public Top As Integer : Public Right As Integer : Public Bottom As Integer : End Structure
    Public Structure POINTAPI : Public x As Integer : Public y As Integer : End Structure
    ''' <summary>
    ''' pci.cbSize must be set to Marshal.SizeOf of CURSORINFO before the call, or the call fails.
    ''' </summary>
    Public Declare Function GetCursorInfo Lib "user32.dll" (ByRef pci As CURSORINFO) As Integer
    Public Declare Function ShowCursor Lib "user32.dll" (ByVal bShow As Boolean) As Integer
    Public Declare Function GetIconInfo Lib "user32.dll" (ByVal hIcon As IntPtr, ByRef piconinfo As ICONINFO) As Boolean
    Public Declare Function DrawIcon Lib "user32.dll" (ByVal hdc As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal hIcon As IntPtr) As Boolean

    '-----------------------------------------------------------------------------------------------------------------------
    ' API-Konstante zum Zeichnen eines Monochrom-Bitmaps in das HDC
    '-----------------------------------------------------------------------------------------------------------------------
    Public Enum ROPConstants
        BLACKNESS = &H42                    ' Bitmap auf Schwarz setzen
        CAPTUREBLT = &H40000000             ' RGB-Bildschirminhalte zusammenfassen
        DSTINVERT = &H550009                ' Inverse des Destination-Bitmap-Bildschirms
        MERGECOPY = &HC000CA                ' Kombiniert zwei Farben auf Patterns
        MERGEPAINT = &HBB0226               ' Invertierte Quellfarben mit Destination-Farben zusammenkopieren
        NOTSRCERASE = &H1100A6              ' Invertierter Destination zusammenkopieren
        NOTSRCCOPY = &H330008               ' Invertierte Quellfarben in Destination kopieren
        PATCOPY = &HF00021                  ' Pattern in Destination kopieren
        PATINVERT = &H5A0049                ' Kombiniert Farben aus Pattern mit Farbe aus Destination
        PATPAINT = &HFB0A09                 ' Schreibt invertierten Source- ODER Pattern-Farbwert in Destination
        SRCAND = &H8800C6                   ' Und-Verknüpfung Source mit Destination ausgeben
        SRCCOPY = &HCC0020                  ' Destination = Source
        SRCERASE = &H440328                 ' Inverter Destination UND Source-Farbe in Destination
        SRCINVERT = &H660046                ' Source XOR Destination in Destination
        SRCPAINT = &HEE0086                 ' Destination ODER Source nach Destination kopieren
        WHITENESS = &HFF0062                ' Bitmap auf Weiß setzen
    End Enum

    ''' <summary>
    ''' The bitmap takes the format of hdc. It can only be drawn into after SelectObject puts it
    ''' into a DC, and SelectObject returns the object it replaced so that object can be selected
    ''' back.
    ''' </summary>
    Public Declare Function CreateCompatibleBitmap Lib "gdi32.dll" (ByVal hdc As IntPtr, ByVal nWidth As Integer, ByVal nHeight As Integer) As IntPtr
    Public Declare Function SelectObject Lib "gdi32.dll" (ByVal hdc As IntPtr, ByVal hGdiObj As IntPtr) As IntPtr
    Public Declare Function BitBlt Lib "gdi32.dll" (ByVal hdc As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As IntPtr, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal dwRop As Integer) As Integer
    Public Declare Function CopyImage Lib "user32.dll" (ByVal hImage As IntPtr, ByVal uType As Integer, ByVal cxDesired As Integer, ByVal cyDesired As Integer, ByVal fuFlags As Integer) As IntPtr

    Public Structure ICONINFO
        Public fIcon As Boolean
        Public xHotspot As Integer
        Public yHotspot As Integer
        Public hbmMask As IntPtr
        Public hbmColor As IntPtr
    End Structure

    Public Structure CURSORINFO
        Public cbSize As Integer
        Public flags As Integer
        Public hCursor As IntPtr
        Public ptScreenPos As POINTAPI
    End Structure

    ''' <summary>
    ''' Several names share values, for example IDC_APPLICATION and IDC_ARROW are both 32512, and
    ''' IDC_ASTERISK and IDC_UPARROW are both 32516. A value converted back to text yields only one
    ''' of its names.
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

#End Region

#Region "Icons -------------------------------------------------------------------------------------------------------------------"

    ''' <summary>
    ''' Flags are combined with Or into uFlags. SHGFI_LARGEICON is 0, so a large icon is returned
    ''' whenever SHGFI_SMALLICON is not set. For example, SHGFI_TYPENAME Or SHGFI_ICON Or
    ''' SHGFI_SMALLICON is 1024 + 256 + 1 = 1281.
    ''' </summary>
    Enum SHGetFileInfoConstants
        SHGFI_TYPENAME = 1024 '&H400) 'get type name
        SHGFI_ATTRIBUTES = 2048 '&H800) 'get attributes
        SHGFI_EXETYPE = 8192 ' &H2000) 'return exe type
        SHGFI_LARGEICON = 0 '&H0) 'get large icon
        SHGFI_SMALLICON = 1 '&H1) 'get small icon
        SHGFI_ICON = 256 '(&H100) 'get icon
        '--> win95/98 = String -> A / win2k/XP = unicode String -> W
    End Enum

    ''' <summary>
    ''' Sequential layout with CharSet.Auto matches the Auto declaration of SHGetFileInfo, so both
    ''' use the same character width. The two strings are fixed inline buffers of 260 and 80
    ''' characters, and cbFileInfo must be Marshal.SizeOf of this structure.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)>
    Structure SHFILEINFO : Dim hIcon As IntPtr 'icon handle
        Dim iIcon As Integer 'image index in system image list
        Dim dwAttributes As Integer 'SFGAO_ flags
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Dim szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Dim szTypeName As String 'type name
    End Structure

    Public Declare Auto Function SHGetFileInfo Lib "shell32.dll" (ByVal pszPath As String,
                                                            ByVal dwFileAttributes As Integer,
                                                            ByRef psfi As SHFILEINFO,
                                                            ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
    Public Declare Auto Function DestroyIcon Lib "user32.dll" (ByVal hicon As System.IntPtr) As Boolean

#End Region

#Region "Tastatur ----------------------------------------------------------------------------------------------------------------"

    Public Enum fsModifiers
        MOD_ALT = &H1
        MOD_CONTROL = &H2
        MOD_SHIFT = &H4
        MOD_WIN = &H8
    End Enum

    Public Declare Function RegisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
    Public Declare Function UnregisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Integer) As Integer
    ''' <summary>
    ''' The ANSI form returns a 16-bit atom held in a Short. Atoms are reference counted, so each
    ''' GlobalAddAtom for a string is paired with one GlobalDeleteAtom.
    ''' </summary>
    Public Declare Function GlobalAddAtom Lib "kernel32" Alias "GlobalAddAtomA" (ByVal lpString As String) As Short
    Public Declare Function GlobalDeleteAtom Lib "kernel32" (ByVal nAtom As Short) As Short

#End Region

    ''' <summary>
    ''' Works like BitBlt but scales the nSrcWidth by nSrcHeight source block to nWidth by nHeight.
    ''' A 100 by 50 source drawn into 200 by 100 is doubled on both sides.
    ''' </summary>
    Public Declare Function StretchBlt Lib "gdi32.dll" (ByVal hdc As IntPtr,
        ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As IntPtr, ByVal xSrc As Integer,
        ByVal ySrc As Integer, ByVal nSrcWidth As Integer, ByVal nSrcHeight As Integer, ByVal dwRop As Integer) As Integer

    ''' <summary>
    ''' The empty body is bound to RtlMoveMemory, which copies cbCopy bytes from the start of the
    ''' managed array to hpvDest. No bounds are checked, so the array must hold at least cbCopy
    ''' bytes and the destination must have room for them.
    ''' </summary>
    <Runtime.InteropServices.DllImport("KERNEL32.DLL", EntryPoint:="RtlMoveMemory", ExactSpelling:=True, SetLastError:=True, CharSet:=CharSet.Auto, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub CopyArrayTo(<[In]()> ByVal hpvDest As IntPtr, <[In](), Out()> ByVal hpvSource() As Byte, ByVal cbCopy As Integer)
    End Sub

#Region "Allgemeine Funktionen --------------------------------------------------------------------------------------------"
    Public ReadOnly hwnd As IntPtr
    Public ReadOnly title As String

    ''' <summary>
    ''' Reads the caption into a 255-character buffer. The limit counts the terminating null, so at
    ''' most 254 characters are copied, and the returned count cuts the buffer. A window captioned
    ''' Editor gives 6 and title Editor; a window with no caption, or an invalid handle, gives 0 and
    ''' an empty title.
    ''' </summary>
    Public Sub New(ByVal hwnd As IntPtr)
        Me.hwnd = hwnd
        Dim len As Integer
        Dim str As String = New String("x"c, 255)
        len = GetWindowText(hwnd, str, 255)
        title = str.Substring(0, len)
    End Sub

    ''' <summary>
    ''' Returns the caption read at construction, so wherever an instance is turned into text, the
    ''' window title appears.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return title
    End Function
#End Region
End Class
