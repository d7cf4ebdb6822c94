' My.Forms keeps one frmMain a thread and the lock's state is module-wide, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module DefaultForm
    ''' <summary>
    ''' The frmMain default instance that the program runs and modSystem_Log writes to, shown.
    ''' </summary>
    Public Function ShownForm() As frmMain
        Dim form As frmMain = IDEA_USBLOCK_V1._0.My.MyProject.Forms.frmMain
        If Not form.Visible Then form.Show()
        Return form
    End Function
End Module

Public Class StartTests
    <Fact>
    Public Sub Start_RunsTheDefaultInstanceWithItsRows()
        Dim app As New IDEA_USBLOCK_V1._0.My.MyApplication()
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        app.GetType().GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Dim form As frmMain = ShownForm()

        Assert.Same(form, app.GetType().GetProperty("MainForm", flags).GetValue(app))
        Assert.Equal("IDEA USB LOCK", form.Text)
        Assert.NotNull(form.Icon)
        Assert.NotNull(form.picTitle.Image)
        Assert.Equal({"USB 연결", "USB 끊기", "USB 암호", "USB 인증"}, {form.labUSBOpen.Text, form.labUSBClose.Text, form.labUSBPass.Text, form.labUSBRead.Text})
    End Sub
End Class
