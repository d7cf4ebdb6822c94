''' <summary>
''' Thin wrappers over My.Computer.FileSystem for creating, deleting, testing and selecting folders
''' and for reading the user's special folder paths. Each catches its own exceptions, logs them
''' under SYSTEM_FOLD through gf_Log_Keep, and returns False or an empty string, so callers check
''' return values instead of handling exceptions. gf_Log_Keep in turn uses gf_Fold_Exists and
''' gf_Fold_Create to prepare its log folders.
''' </summary>
Module modSystem_Fold

    '------------------------------------------------------------------------------------------------------------------------
    ' 폴더 변수
    '------------------------------------------------------------------------------------------------------------------------
    Private SectionName As String = "SYSTEM_FOLD"

    Function gf_Fold_Create(ByVal asPath As String) As Boolean
        Try
            ' Also creates any missing parent folders, which lets gf_Log_Keep build its year and
            ' month folders in one call.
            My.Computer.FileSystem.CreateDirectory(asPath)

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "폴더 생성에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try
    End Function

    Function gf_Fold_Delete(ByVal asPath As String) As Boolean
        Try
            ' Removes only an empty folder; a folder with contents throws, which is logged and
            ' returns False.
            My.Computer.FileSystem.DeleteDirectory(asPath, FileIO.DeleteDirectoryOption.ThrowIfDirectoryNonEmpty)

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "폴더 삭제에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try
    End Function

    Function gf_Fold_Current(ByVal asPath As String) As Boolean
        Try
            ' Changes the working directory of the whole process, so relative paths used anywhere
            ' afterward resolve against asPath.
            My.Computer.FileSystem.CurrentDirectory = asPath

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "폴더 경로지정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try
    End Function

    Function gf_Fold_Exists(ByVal asPath As String) As Boolean
        Try
            ' False means either that the folder is absent or that the check itself threw.
            Return My.Computer.FileSystem.DirectoryExists(asPath)
        Catch ex As Exception
            gf_Log_Keep(SectionName, "폴더 존재유무 획득에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try
    End Function

    Function gf_Fold_DeskTop(ByVal asPath As String) As String
        Try
            ' The path is resolved for the current user; on failure the caller gets an empty
            ' string, as with the other special folders below.
            Return My.Computer.FileSystem.SpecialDirectories.Desktop
        Catch ex As Exception
            gf_Log_Keep(SectionName, "바탕화면 폴더경로에 획득에 실패하였습니다.(원인: " & ex.Message & ")")
            Return ""
        End Try
    End Function

    Function gf_Fold_Programs(ByVal asPath As String) As String
        Try
            Return My.Computer.FileSystem.SpecialDirectories.Programs
        Catch ex As Exception
            gf_Log_Keep(SectionName, "프로그램 폴더경로에 획득에 실패하였습니다.(원인: " & ex.Message & ")")
            Return ""
        End Try
    End Function

    Function gf_Fold_MyDocuments(ByVal asPath As String) As String
        Try
            Return My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Catch ex As Exception
            gf_Log_Keep(SectionName, "문서 폴더경로에 추출에 실패하였습니다.(원인: " & ex.Message & ")")
            Return ""
        End Try
    End Function

    Function gf_Fold_MyMusic(ByVal asPath As String) As String
        Try
            Return My.Computer.FileSystem.SpecialDirectories.MyMusic
        Catch ex As Exception
            gf_Log_Keep(SectionName, "음악 폴더경로에 획득에 실패하였습니다.(원인: " & ex.Message & ")")
            Return ""
        End Try
    End Function

    Function gf_Fold_MyPictures(ByVal asPath As String) As String
        Try
            Return My.Computer.FileSystem.SpecialDirectories.MyPictures
        Catch ex As Exception
            gf_Log_Keep(SectionName, "사진 폴더경로에 획득에 실패하였습니다.(원인: " & ex.Message & ")")
            Return ""
        End Try
    End Function

End Module
