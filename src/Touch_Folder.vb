' Stamps a folder's creation, last-access or last-write time with a given DateTime. Each shared
' function returns False and changes nothing when the folder is missing.
Imports System.IO

Public Class Touch_Folder

    Public Shared Function SetCreationTime(ByVal path As String, ByVal dt As DateTime) As Boolean
        Dim Success As Boolean = False
        ' This check covers only the missing-folder case; with no Try block, an exception from the
        ' setter propagates instead of returning False.
        If Directory.Exists(path) Then
            ' The library treats dt as local time.
            Directory.SetCreationTime(path, dt)
            Success = True
        End If
        Return Success
    End Function

    Public Shared Function SetLastAccessTime(ByVal path As String, ByVal dt As DateTime) As Boolean
        Dim Success As Boolean = False
        If Directory.Exists(path) Then
            Directory.SetLastAccessTime(path, dt)
            Success = True
        End If
        Return Success
    End Function

    Public Shared Function SetLastWriteTime(ByVal path As String, ByVal dt As DateTime) As Boolean
        Dim Success As Boolean = False
        If Directory.Exists(path) Then
            Directory.SetLastWriteTime(path, dt)
            Success = True
        End If
        Return Success
    End Function

End Class
