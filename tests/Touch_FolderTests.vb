Imports System.IO
Imports PSP_Game_Structure_Utility
Imports Xunit

''' <summary>
''' Checks that each Touch_Folder setter applies a fixed timestamp to a fresh temporary directory
''' and returns True, and that each returns False, leaving an existing file untouched, when the path
''' is empty, missing or names a file.
''' </summary>
Public Class Touch_FolderTests

    ''' <summary>
    ''' Whole seconds, so the exact equality checks do not hinge on the file system's sub-second
    ''' precision.
    ''' </summary>
    Private ReadOnly Dt As New DateTime(2009, 5, 1, 12, 0, 0)

    <Fact>
    Public Sub SetsCreationTime()
        Dim path = Directory.CreateTempSubdirectory().FullName
        Assert.True(Touch_Folder.SetCreationTime(path, Dt))
        Assert.Equal(Dt, Directory.GetCreationTime(path))
    End Sub

    <Fact>
    Public Sub SetsLastAccessTime()
        Dim path = Directory.CreateTempSubdirectory().FullName
        Assert.True(Touch_Folder.SetLastAccessTime(path, Dt))
        Assert.Equal(Dt, Directory.GetLastAccessTime(path))
    End Sub

    <Fact>
    Public Sub SetsLastWriteTime()
        Dim path = Directory.CreateTempSubdirectory().FullName
        Assert.True(Touch_Folder.SetLastWriteTime(path, Dt))
        Assert.Equal(Dt, Directory.GetLastWriteTime(path))
    End Sub

    <Fact>
    Public Sub ReturnsFalseWhereNoFolderStands()
        Dim filePath = Path.GetTempFileName()
        Dim before = File.GetLastWriteTime(filePath)
        ' Empty string, a Guid-named path that does not exist, and an existing file.
        For Each p In {"", Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString()), filePath}
            Assert.False(Touch_Folder.SetCreationTime(p, Dt))
            Assert.False(Touch_Folder.SetLastAccessTime(p, Dt))
            Assert.False(Touch_Folder.SetLastWriteTime(p, Dt))
        Next
        ' An unchanged write time shows the file was not modified.
        Assert.Equal(before, File.GetLastWriteTime(filePath))
    End Sub

End Class
