' Runs against the lc1 stand-in in stubs/: it opens and closes one device and refuses the password and the block read.
Public Class USBLockTests
    ''' <summary>
    ''' This is the message the form puts in txtUSBOpen and in the log after a successful connect.
    ''' </summary>
    Private Const Connected As String = "USB LOCK 장치 연결에 성공하였습니다."

    ''' <summary>
    ''' All but two tests start from cmdInit, which empties the four boxes, the list and the lock
    ''' state, because the form and that state are shared between tests.
    ''' </summary>
    Private Shared Function ResetForm() As frmMain
        Dim form As frmMain = ShownForm()
        form.cmdInit.PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub Connect_ShowsSuccessAndLogs()
        Dim form As frmMain = ResetForm()

        form.cmdUSBOpen.PerformClick()

        Assert.Equal(Connected, form.txtUSBOpen.Text)
        ' The open flag and a nonzero handle together mark a connected device.
        Assert.True(USB_LOCK_Open)
        Assert.NotEqual(0, USB_LOCK_Handle)
        Assert.EndsWith(vbTab & Connected, form.lstLog.SelectedItem.ToString())
    End Sub

    <Fact>
    Public Sub Disconnect_SucceedsOnlyOnTheOpenDevice()
        Dim form As frmMain = ResetForm()

        form.cmdUSBClose.PerformClick()
        ' Closing fails with no device open, succeeds once after opening, then fails again because
        ' the lock is already closed.
        Assert.Equal("USB LOCK 장치 끊기에 실패하였습니다.", form.txtUSBClose.Text)
        form.cmdUSBOpen.PerformClick()
        form.cmdUSBClose.PerformClick()
        Assert.Equal("USB LOCK 장치 끊기에 성공하였습니다.", form.txtUSBClose.Text)
        Assert.False(USB_LOCK_Open)
        form.cmdUSBClose.PerformClick()
        Assert.Equal("USB LOCK 장치 끊기에 실패하였습니다.", form.txtUSBClose.Text)
    End Sub

    <Fact>
    Public Sub PasswordCheck_IsRefused()
        Dim form As frmMain = ResetForm()
        form.cmdUSBOpen.PerformClick()

        form.cmdUSBPass.PerformClick()

        Assert.Equal("USB LOCK 암호 인증에 실패하였습니다.", form.txtUSBPass.Text)
        Assert.False(USB_LOCK_Pass)
    End Sub

    <Fact>
    Public Sub GenuineCheck_IsRefusedAndResetsTheLock()
        Dim form As frmMain = ResetForm()
        form.cmdUSBOpen.PerformClick()

        form.cmdUSBRead.PerformClick()

        Assert.Equal("USB LOCK 정품 인증에 실패하였습니다.", form.txtUSBRead.Text)
        ' A failed genuine check leaves every flag false and the handle zero, so the device is no
        ' longer open.
        Assert.False(USB_LOCK_Open Or USB_LOCK_Pass Or USB_LOCK_Read Or USB_LOCK_Flag)
        Assert.Equal(0, USB_LOCK_Handle)
    End Sub

    <Fact>
    Public Sub Reset_ClearsBoxesListAndState()
        Dim form As frmMain = ShownForm()
        form.cmdUSBOpen.PerformClick()
        form.cmdUSBPass.PerformClick()

        form.cmdInit.PerformClick()

        Assert.All({form.txtUSBOpen, form.txtUSBClose, form.txtUSBPass, form.txtUSBRead}, Sub(box) Assert.Equal("", box.Text))
        Assert.EndsWith("USB LOCK 장치 초기화 성공하였습니다.", Assert.Single(form.lstLog.Items).ToString())
        Assert.False(USB_LOCK_Open)
        Assert.Equal(0, USB_LOCK_Handle)
    End Sub

    <Fact>
    Public Sub OneClickCheck_RunsEveryStepInOrder()
        Dim form As frmMain = ResetForm()

        form.cmdCheck.PerformClick()

        Assert.Equal(Connected, form.txtUSBOpen.Text)
        Assert.Equal("USB LOCK 암호 인증에 실패하였습니다.", form.txtUSBPass.Text)
        Assert.Equal("USB LOCK 정품 인증에 실패하였습니다.", form.txtUSBRead.Text)
        Assert.Equal("USB LOCK 장치 끊기에 실패하였습니다.", form.txtUSBClose.Text)
        ' Splitting on the tab keeps the message that follows the timestamp.
        Dim steps As String() = form.lstLog.Items.Cast(Of String)().Select(Function(line) line.Split(vbTab)(1)).ToArray()
        ' The expected order is two resets, the connect, the password failure, a third reset, a
        ' read failure and a failed close, while each box shows only the result of its own step.
        Assert.Equal({"USB LOCK 장치 초기화 성공하였습니다.", "USB LOCK 장치 초기화 성공하였습니다.", Connected,
                      "USB LOCK 암호 인증에 실패하였습니다.", "USB LOCK 장치 초기화 성공하였습니다.",
                      "USB LOCK 정품 읽기에 실패하였습니다.", "USB LOCK 장치 끊기에 실패하였습니다."}, steps)
    End Sub

    <Fact>
    Public Sub Lifecycle_CreateResetsDisposeClosesThenResets()
        Dim form As frmMain = ShownForm()
        ' Opening first lets the test see Create bring an open device back to handle zero.
        gf_USBLOCK_Open()

        Assert.True(gf_USBLOCK_Create())
        Assert.Equal(0, USB_LOCK_Handle)
        Assert.False(USB_LOCK_Open)

        gf_USBLOCK_Open()
        ' Clearing the list leaves only the entries Dispose writes, which the last assertion
        ' checks in order: close, reset, then dispose.
        gf_Log_Clear()
        Assert.True(gf_USBLOCK_Dispose())
        Assert.Equal(0, USB_LOCK_Handle)
        Assert.False(USB_LOCK_Open)
        Assert.Equal({"USB LOCK 장치 끊기에 성공하였습니다.", "USB LOCK 장치 초기화 성공하였습니다.", "USB LOCK 소멸에 성공하였습니다."},
                     form.lstLog.Items.Cast(Of String)().Select(Function(line) line.Split(vbTab)(1)))
    End Sub
End Class
