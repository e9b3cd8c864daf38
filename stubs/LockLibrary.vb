' Stand-in for the licence lock library, a Windows DLL that can't be had here. It always refuses:
' cCheckLock never returns Successful, and ShowLockWindow shows the registration asked about as
' not registered.
Public Module LockLibrary

    Public Const Successful As Integer = 0

    Public Function cCheckLock(ByVal sAppName As String, ByVal lockFileName As String, ByVal sUniqueID As String, ByVal typeVal As Integer, ByVal mode As Integer) As Integer
        Return 1 ' not registered
    End Function

    Public Sub ShowLockWindow(ByVal sAppName As String, ByVal lockFileName As String, ByVal sUniqueID As String, ByVal typeVal As Integer, ByRef sOutput As String, ByVal mode As Integer)
        sOutput = "Application: " & sAppName & vbCrLf & "Lock file: " & lockFileName & vbCrLf & _
            "Unique ID: " & sUniqueID & vbCrLf & "Type: " & typeVal & vbCrLf & "Not registered."
        MsgBox(sOutput, MsgBoxStyle.Information, sAppName)
    End Sub

End Module
