Option Strict Off
Option Explicit On

Namespace FenreRo
''' <summary>
''' The memory figures and the computer's name that the About box and the memory items show.
''' </summary>
Module modUser
    ' Windows' MEMORYSTATUS; the sizes are SIZE_T, 8 bytes on a 64-bit system.
    Public Structure MemoryStatus
        Public dwLength As Integer
        Public dwMemoryLoad As Integer
        Public dwTotalPhys As Long
        Public dwAvailPhys As Long
        Public dwTotalPageFile As Long
        Public dwAvailPageFile As Long
        Public dwTotalVirtual As Long
        Public dwAvailVirtual As Long
    End Structure

    Public Declare Sub GlobalMemoryStatus Lib "kernel32" (ByRef lpBuffer As MemoryStatus)

    Public Function GetMachineName() As String
        Return Environment.MachineName
    End Function
End Module
End Namespace
