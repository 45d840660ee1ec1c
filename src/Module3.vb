''' <summary>
''' The program's side of the security key check. It talks to the key through SecurityKeyDevice
''' and leaves its answers in [GLOBAL].
''' </summary>
Module Module3
    Private Const VersionAddress As Integer = 0
    Private Const ProgramNameAddress As Integer = 1
    Public KeySerialNumber As Integer

    Public Sub CheckForKL()
        [GLOBAL].NoLock = SecurityKeyDevice.Check([GLOBAL].KEYLOKvers)
        [GLOBAL].NamePr = 0
        [GLOBAL].VersionEr = 0
    End Sub

    Public Sub ReadAuthorize()
        If [GLOBAL].NoLock <> 0 Then Exit Sub
        SecurityKeyDevice.Authorize([GLOBAL].KEYLOKvers)
    End Sub

    Public Sub ReadVarMemory()
        If [GLOBAL].NoLock <> 0 Then Exit Sub
        [GLOBAL].Keyversion = SecurityKeyDevice.ReadWord(VersionAddress)
        If [GLOBAL].Keyversion < CInt(PrVersion.Substring(0, 1)) Then [GLOBAL].VersionEr = 1
    End Sub

    Public Sub ReadText()
        If [GLOBAL].NoLock <> 0 Then Exit Sub
        If SecurityKeyDevice.ReadString(ProgramNameAddress) <> GetType(Module3).Assembly.GetName().Name Then [GLOBAL].NamePr = 1
    End Sub

    Public Sub GetSN()
        If [GLOBAL].NoLock <> 0 Then Exit Sub
        KeySerialNumber = SecurityKeyDevice.SerialNumber()
    End Sub
End Module
