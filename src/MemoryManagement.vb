' Frees managed garbage and then asks Windows to shrink the process working set. Collect and
' WaitForPendingFinalizers run first so the released memory can be trimmed; the trim call is made
' only on NT-family platforms.
Imports System
Imports System.Runtime.InteropServices
Public Class MemoryManagement
    <DllImport("kernel32.dll")> _
    Private Shared Function SetProcessWorkingSetSize(ByVal process As IntPtr, _
    ByVal minimumWorkingSetSize As Integer, ByVal maximumWorkingSetSize As Integer) As Integer
    End Function
    Public Shared Sub FlushMemory()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        If (Environment.OSVersion.Platform = PlatformID.Win32NT) Then
            ' Passing -1 for both sizes asks Windows to remove as many pages as it can from the
            ' working set; the pages return as they are touched again.
            SetProcessWorkingSetSize(Process.GetCurrentProcess().Handle, -1, -1)
        End If
    End Sub
End Class
