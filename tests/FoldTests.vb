''' <summary>
''' Exercises the folder helpers on real paths: nested creation, deletion that refuses a folder with
''' contents, switching the process working folder, and the special-folder lookups. Each test puts
''' back what it changed.
''' </summary>
Public Class FoldTests
    <Fact>
    Public Sub CreateNested_DeleteOnlyEmpty()
        Dim root As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Dim child As String = Path.Combine(root, "a", "b")

        Assert.True(gf_Fold_Create(child))
        Assert.True(gf_Fold_Exists(child))
        ' root still holds a and b, so deletion must fail rather than remove them.
        Assert.False(gf_Fold_Delete(root))
        Assert.True(gf_Fold_Exists(root))
        Assert.True(gf_Fold_Delete(child))
        Assert.False(gf_Fold_Exists(child))
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub Current_ChangesProcessFolder()
        Dim before As String = Environment.CurrentDirectory
        Try
            Assert.True(gf_Fold_Current(Path.GetTempPath()))
            ' Both sides are made full paths and stripped of a trailing slash, since the temp path
            ' may end with one and the current folder may not.
            Assert.Equal(Path.GetFullPath(Path.GetTempPath()).TrimEnd("/"c), Environment.CurrentDirectory.TrimEnd("/"c))
            Assert.False(gf_Fold_Current(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())))
        Finally
            Environment.CurrentDirectory = before
        End Try
    End Sub

    <Fact>
    Public Sub SpecialFolders_GiveTheirOwnPaths()
        Dim paths As String() = {gf_Fold_DeskTop(""), gf_Fold_Programs(""), gf_Fold_MyDocuments(""), gf_Fold_MyMusic(""), gf_Fold_MyPictures("")}

        Assert.DoesNotContain("", paths)
        Assert.Equal(paths.Length, paths.Distinct().Count())
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), gf_Fold_MyDocuments(""))
    End Sub
End Class
