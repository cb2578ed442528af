' Plain stand-in for the running object table, which Mono lacks: GetActiveObject hands out the
' Solid Edge stand-in while the file named by SOLIDEDGE_SESSION exists. It lies in the global
' namespace, so the program's Marshal.GetActiveObject call finds it before the interop one.
Imports System.IO
Imports System.Runtime.InteropServices

Public Class Marshal
    Private Const MK_E_UNAVAILABLE As Integer = &H800401E3

    Public Shared Function GetActiveObject(ByVal progID As String) As Object
        Dim sessionFile As String = Environment.GetEnvironmentVariable("SOLIDEDGE_SESSION")
        If progID = "SolidEdge.Application" AndAlso File.Exists(sessionFile) Then
            Return New SolidEdgeFramework.Application(sessionFile)
        End If
        Throw New COMException("Operation unavailable", MK_E_UNAVAILABLE)
    End Function
End Class
