''' <summary>
''' Shared state for the whole program: three simulator records, Flipper (the index read from
''' LastProg), option flags, the last window bounds and the table-font settings. ReadINI fills these
''' fields and Setup saves them, so every form reads the same values.
''' </summary>
Public Module Globals

    ''' <summary>
    ''' One simulator: Progs(0) is Future Pinball, Progs(1) Visual Pinball, Progs(2) Visual Pinball X.
    ''' </summary>
    Public Structure Prog
        Public Exe As String
        Public ExeName As String
        Public Alt As String
        Public AltName As String
        Public Tables As String
        Public Screens As String
        Public Ext As String
        Public LastTable As String
    End Structure

    ''' <summary>
    ''' Array bounds are inclusive, so this holds three records, indices 0 to 2.
    ''' </summary>
    Public Progs(2) As Prog
    Public Flipper As Integer
    Public isAlternate As Boolean
    Public isShell As Boolean
    Public keysAlternate As Boolean
    Public alwaysClose As Boolean
    Public playSound As Boolean
    Public LastX As Integer
    Public LastY As Integer
    Public LastW As Integer
    Public LastH As Integer
    Public FontName As String
    Public FontSize As Integer
    Public FontType As FontStyle
    Public TopFontColor As Color
    Public BackFontColor As Color

    Public Declare Function SetWindowLongW Lib "user32" (ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As IntPtr) As Integer

    Public Sub Main()
        ' Runs the message loop on the default MainForm instance until that form closes.
        Application.Run(MainForm)
    End Sub

    '----------------------------------------------------------------
    '       function: addSlash()
    ' functionality: ends a folder path with "\"
    '----------------------------------------------------------------
    Public Function addSlash(ByVal path As String) As String
        ' Appends a backslash only when it is missing: "C:\vp" becomes "C:\vp\", "C:\vp\" stays as
        ' it is, and an empty string becomes "\".
        If Right(path, 1) <> "\" Then path &= "\"
        Return path
    End Function

End Module
