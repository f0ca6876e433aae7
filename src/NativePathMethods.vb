' Wraps the Windows GetShortPathName call; callers pass a long path plus a StringBuilder whose
' capacity matches bufferLength.
Imports System.Runtime.InteropServices
Imports System.Text

<System.Security.SuppressUnmanagedCodeSecurity()> _
Friend NotInheritable Class NativePathMethods

    ''' <summary>
    ''' Returns zero on failure (see Marshal.GetLastWin32Error), or the required size when the
    ''' buffer is too small.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="GetShortPathName", CharSet:=CharSet.Unicode, SetLastError:=True, BestFitMapping:=False, ThrowOnUnmappableChar:=True)> _
    Public Shared Function GetShortPathName(ByVal longPath As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal shortPath As StringBuilder, <MarshalAs(UnmanagedType.U4)> ByVal bufferLength As Integer) As Integer
    End Function

    ''' <summary>
    ''' A private constructor stops instances being made of this class, which has only shared
    ''' members.
    ''' </summary>
    Private Sub New()
    End Sub

End Class
