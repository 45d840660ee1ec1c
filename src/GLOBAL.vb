''' <summary>
''' State of the security key check, read and reset by Form1_Load and Run Analysis.
''' </summary>
Module [GLOBAL]
    Public KEYLOKvers As Integer    ' key generation that CheckForKL asks for: 2, then 3
    Public NoLock As Integer        ' 0 key found, 1 key not found, 2 network licence unavailable
    Public NamePr As Integer        ' 1 = the key is for another program
    Public VersionEr As Integer     ' 1 = the key is for a lower version
    Public Keyversion As Object = 0 ' the program version stored on the key
End Module
