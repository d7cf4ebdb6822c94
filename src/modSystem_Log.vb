''' <summary>
''' Writes timestamped lines to one log file per day and mirrors them into the lstLog list on
''' frmMain. gf_Log_Keep is the entry point the other modules call with their section name. It
''' appends the line to the file, then hands a shorter display line to the list's UI thread through
''' LogDelegate and OnLogDisplay. gf_Log_Create and gf_Log_Dispose only write a marker line, and
''' gf_Log_Clear empties the list without touching the files.
''' </summary>
Module modSystem_Log
    '------------------------------------------------------------------------------------------------------------------------
    ' 로그 변수 선언
    '------------------------------------------------------------------------------------------------------------------------
    Private SectionName As String = "SYSTEM_LOG"

    '------------------------------------------------------------------------------------------------------------------------
    ' Log 생성
    '------------------------------------------------------------------------------------------------------------------------
    Function gf_Log_Create() As Boolean
        Try
            gf_Log_Keep(SectionName, "로그 생성에 성공하였습니다.")
            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "로그 생성에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try
    End Function

    '------------------------------------------------------------------------------------------------------------------------
    ' Log 소멸
    '------------------------------------------------------------------------------------------------------------------------
    Function gf_Log_Dispose() As Boolean
        Try
            gf_Log_Keep(SectionName, "로그 소멸에 성공하였습니다.")
            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "로그 소멸에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try
    End Function

    '------------------------------------------------------------------------------------------------------------------------
    ' Log Clear
    '------------------------------------------------------------------------------------------------------------------------
    Function gf_Log_Clear() As Boolean
        Try
            With frmMain
                .lstLog.Items.Clear()
            End With

            Return True

        Catch ex As Exception
            ' Failures here are reported in a message box, not through gf_Log_Keep.
            MessageBox.Show(ex.Message, "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        End Try
    End Function

    '------------------------------------------------------------------------------------------------------------------------
    ' Log Keep
    '------------------------------------------------------------------------------------------------------------------------
    Public Delegate Sub LogDelegate(ByVal asStr As String)

    ''' <summary>
    ''' Returns False on any failure without logging it, since its own Catch does not call it again.
    ''' </summary>
    Function gf_Log_Keep(ByVal asType As String, ByVal asStr As String) As Boolean
        Dim sLogFolder As String = String.Empty
        Dim sLogName As String = String.Empty
        Dim sLogStr As String = String.Empty
        Dim sLogDisplay As String = String.Empty

        Try
            ' The folder is log\<year>\<month>\ under the application base and the file is named
            ' by year, month and day, so each day starts a new file and each month a new folder.
            sLogFolder = AppDomain.CurrentDomain.BaseDirectory & "log\" & Format(Now, "yyyy") & "\" & Format(Now, "MM") & "\"
            sLogName = sLogFolder & Format(Now, "yyyyMMdd") & ".log"

            sLogStr &= "[" & Format(Now, "yyyy-MM-dd HH:mm:ss.fff") & "]" & vbTab

            ' Section names over 13 characters get one tab and shorter ones two, keeping the
            ' message column aligned; SYSTEM_USBLOCK (14) gets one, SYSTEM_AES (10) gets two.
            sLogStr &= "[" & asType & "]" & IIf(asType.Length > 13, vbTab, vbTab & vbTab)

            sLogStr &= asStr

            ' The on-screen line drops the milliseconds and the section name that the file line
            ' carries.
            sLogDisplay = "[" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "]" & vbTab & asStr

            ' Creates the month folder before the first write that needs it.
            If gf_Fold_Exists(sLogFolder) = False Then gf_Fold_Create(sLogFolder)

            ' Append mode adds to the day's file and creates the file on the first write.
            My.Computer.FileSystem.WriteAllText(sLogName, sLogStr & vbCrLf, True)

            Dim objDelegate As New LogDelegate(AddressOf OnLogDisplay)

            With frmMain.lstLog
                ' Invoke runs OnLogDisplay on the thread that owns lstLog and waits for it, so
                ' callers on other threads never touch the control directly.
                .Invoke(objDelegate, sLogDisplay)
            End With

            Return True

        Catch ex As Exception
            Return False

        End Try
    End Function

    Private Sub OnLogDisplay(ByVal asStr As String)
        Try
            With frmMain.lstLog
                ' At 100 entries the list is emptied before the incoming line is added.
                If .Items.Count >= 100 Then
                    .Items.Clear()
                End If
                .Items.Add(asStr)
                ' Selecting the last item scrolls the list to the newest line.
                .SelectedIndex = .Items.Count - 1
            End With

        Catch ex As Exception

        End Try
    End Sub

End Module
