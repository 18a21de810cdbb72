' Shared file helpers that turn any exception into a False result, so callers can test files
' without handling errors.
Option Explicit On

Imports System.IO

Public Class LdbAccess


    Public Shared Function FileExists(ByVal fileName As String) As Boolean
        Return File.Exists(fileName)
    End Function

    Public Shared Function FileAccessible(ByVal fileName As String) As Boolean
        Dim Success As Boolean = False
        Try
            File.ReadAllBytes(fileName)
            Success = True
        Catch ex As Exception

        End Try
        Return Success
    End Function

    Public Shared Function DeleteFile(ByVal fileName As String)
        Dim Success As Boolean = False
        Try
            ' File.Delete does not throw for a missing file, so that case also returns True.
            File.Delete(fileName)
            Success = True
        Catch ex As Exception

        End Try
        Return Success
    End Function
End Class
