Partial Module HL69E_Font
    ''' <summary>
    ''' Filled by the module constructor in HL69E_FontTables.vb when the module is first used.
    ''' </summary>
    Public LucidaConsole_1608()() As UShort
    Public LetterGothis_1608()() As UShort
    Public System_1608()() As UShort
    Public LetterGothis_2412()() As UShort
    Public Consolas_2412()() As UShort
    Public LucidaConsole_2412()() As UShort

    Public Terminal_1608()() As UShort
    Public CPMONOV07P_2412()() As UShort


    Public Declare Auto Function GetDesktopWindow Lib "user32" () As Integer
    Public Declare Auto Function GetWindowDC Lib "user32" (ByVal hwnd As Integer) As Integer
    ''' <summary>
    ''' Returns a COLORREF with red in the lowest byte, unlike Color.ToArgb order.
    ''' </summary>
    Public Declare Auto Function GetPixel Lib "gdi32" (ByVal hdc As Integer, ByVal x As Integer, ByVal y As Integer) As Integer

End Module
