''' <summary>
''' Checks that gf_Log_Keep writes each entry both to a dated log file under the base folder and to
''' the main form's list. It also checks that the list stays within 100 lines with the newest line
''' selected, and that clearing empties only the list.
''' </summary>
Public Class LogTests
    ' The test host's BaseDirectory has no trailing separator, the program's has one.
    Private Shared Function LogFile() As String
        ' The slashes in the format make year and month folders, and the file is then named by the
        ' full day.
        Return AppDomain.CurrentDomain.BaseDirectory & "log/" & Now.ToString("yyyy/MM/yyyyMMdd") & ".log"
    End Function

    Private Shared Function LastFileLine() As String
        Dim lines As String() = File.ReadAllLines(LogFile())
        Return lines(lines.Length - 1)
    End Function

    <Fact>
    Public Sub Keep_AppendsLineToFileAndList()
        Dim form As frmMain = ShownForm()

        Assert.True(gf_Log_Keep("SYSTEM_LOG", "짧은 구역"))
        ' The file line keeps milliseconds and a tab-padded tag column: this short tag takes two
        ' tabs, while the longer tag below takes only one.
        Assert.Matches("^\[\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}\]\t\[SYSTEM_LOG\]\t\t짧은 구역$", LastFileLine())
        Assert.True(gf_Log_Keep("SYSTEM_USBLOCK", "긴 구역"))
        Assert.Matches("\]\t\[SYSTEM_USBLOCK\]\t긴 구역$", LastFileLine())

        ' The list line drops the tag and the milliseconds.
        Assert.Matches("^\[\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\]\t긴 구역$", form.lstLog.SelectedItem.ToString())
        Assert.Equal(form.lstLog.Items.Count - 1, form.lstLog.SelectedIndex)
    End Sub

    <Fact>
    Public Sub Keep_PastHundredLines_ListHoldsNewestSelected()
        Dim form As frmMain = ShownForm()
        gf_Log_Clear()

        For i As Integer = 1 To 101
            gf_Log_Keep("SYSTEM_LOG", "줄 " & i)
            Assert.InRange(form.lstLog.Items.Count, 1, 100)
        Next

        Assert.EndsWith(vbTab & "줄 101", form.lstLog.SelectedItem.ToString())
        Assert.Equal(form.lstLog.Items.Count - 1, form.lstLog.SelectedIndex)
    End Sub

    <Fact>
    Public Sub CreateDisposeLog_ClearEmptiesListOnly()
        Dim form As frmMain = ShownForm()

        Assert.True(gf_Log_Create())
        Assert.EndsWith("로그 생성에 성공하였습니다.", LastFileLine())
        Assert.True(gf_Log_Dispose())
        Assert.EndsWith("로그 소멸에 성공하였습니다.", LastFileLine())
        Dim length As Long = New FileInfo(LogFile()).Length

        Assert.True(gf_Log_Clear())
        Assert.Empty(form.lstLog.Items)
        ' An unchanged file length shows that gf_Log_Clear wrote nothing to the file.
        Assert.Equal(length, New FileInfo(LogFile()).Length)
    End Sub
End Class
