''' <summary>
''' STAND-IN for the hardware security key (a USB device that cannot be had here). It always
''' answers that no key is attached, so the program runs as its free edition.
''' </summary>
Module SecurityKeyDevice
    Private Const NoKey As Integer = 1

    ''' <summary>Looks for a key of the given generation: 0 found, 1 not found, 2 network licence unavailable.</summary>
    Public Function Check(ByVal generation As Integer) As Integer
        Return NoKey
    End Function

    Public Sub Authorize(ByVal generation As Integer)
        Throw New InvalidOperationException("No security key is attached.")
    End Sub

    Public Function ReadWord(ByVal address As Integer) As Integer
        Throw New InvalidOperationException("No security key is attached.")
    End Function

    Public Function ReadString(ByVal address As Integer) As String
        Throw New InvalidOperationException("No security key is attached.")
    End Function

    Public Function SerialNumber() As Integer
        Throw New InvalidOperationException("No security key is attached.")
    End Function
End Module
