''' <summary>
''' Launches another executable through the Windows CE CoreDll.dll CreateProcess and can quit the
''' current application afterwards. The three-argument CreateProcess calls the ten-argument native
''' declaration and has it fill a ProcessInfo. It then closes both returned handles at once, so no
''' caller keeps a handle to the child. SwitchToExe chains that launch with Application.Exit.
''' </summary>
Public Class Exe
    ''' <summary>
    ''' Field order matches the native process information record that CreateProcess fills: two
    ''' handles, then the process and thread ids.
    ''' </summary>
    Public Class ProcessInfo
        Public hProcess As IntPtr
        Public hThread As IntPtr
        Public ProcessId As Integer
        Public ThreadId As Integer
    End Class
    Public Shared Function CreateProcess(ByVal ExeName As String, ByVal CmdLine As String, ByVal pi As ProcessInfo) As Boolean
        Dim cbPID As Integer = 0
        If pi Is Nothing Then
            ' A ProcessInfo created here stays local, so a caller that passed Nothing never sees
            ' the handles or ids.
            pi = New ProcessInfo()
        End If
        ' si(128) allocates 129 zeroed bytes for the startup-info argument, and none of them is
        ' set here.
        Dim si(128) As Byte
        Dim Ret As Integer = CreateProcess(ExeName, CmdLine, IntPtr.Zero, IntPtr.Zero, 0, 0, IntPtr.Zero, IntPtr.Zero, si, pi)
        If 0 = Ret Then
            Return False
        End If

        '' cleanup
        Dim handleCount As Integer = 0
        ' The child keeps running after these closes, but the handles can no longer be waited on.
        CloseHandle(pi.hThread)
        CloseHandle(pi.hProcess)
        If cbPID <> handleCount Then
            Return False
        End If
        Return True
    End Function

    <System.Runtime.InteropServices.DllImport("CoreDll.dll")> _
Public Shared Function CloseHandle(ByVal Handle As IntPtr) As Integer

    End Function

    <System.Runtime.InteropServices.DllImport("CoreDll.dll")> _
Public Shared Function GetLastError() As Integer
    End Function

    <System.Runtime.InteropServices.DllImport("CoreDll.dll")> _
Public Shared Function WaitForSingleObject(ByVal Handle As IntPtr, ByVal Wait As Integer) As Integer

    End Function

    Public Declare Function CreateProcess Lib "CoreDll.dll" ( _
ByVal imageName As String, _
ByVal cmdLine As String, _
ByVal lpProcessAttributes As IntPtr, _
ByVal lpThreadAttributes As IntPtr, _
ByVal boolInheritHandles As Integer, _
ByVal dwCreationFlags As Integer, _
ByVal lpEnvironment As IntPtr, _
ByVal lpszCurrentDir As IntPtr, _
ByVal si() As Byte, _
ByVal pi As ProcessInfo) _
As Integer

    Public Shared Sub SwitchToExe(ByVal strProgramName As String)
        Try
            Dim pi As ProcessInfo = New ProcessInfo
            CreateProcess(strProgramName, "", pi)
            ' The launch result is ignored, so the application exits even when the program did not
            ' start.
            Application.Exit()
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub
End Class
