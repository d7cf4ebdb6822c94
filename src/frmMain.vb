''' <summary>
''' Windows Forms panel that runs a USB lock through the global gf_USBLOCK_* functions and shows
''' each Boolean result as a Korean success or failure message. The open, password, read and close
''' buttons each run one step and write to that step's text box. cmdCheck runs the whole sequence in
''' one click. Every handler has an empty Catch, so an exception leaves that step's text box
''' unchanged.
''' </summary>
Public Class frmMain

    Private Sub cmdUSBOpen_Click(sender As Object, e As EventArgs) Handles cmdUSBOpen.Click

        Dim IsSuccess As Boolean = False

        Try
            ' If gf_USBLOCK_Open throws, the empty Catch leaves txtUSBOpen showing its previous
            ' text rather than the failure message.
            IsSuccess = gf_USBLOCK_Open()

            If IsSuccess Then
                txtUSBOpen.Text = "USB LOCK 장치 연결에 성공하였습니다."
            Else
                txtUSBOpen.Text = "USB LOCK 장치 연결에 실패하였습니다."
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdUSBClose_Click(sender As Object, e As EventArgs) Handles cmdUSBClose.Click

        Dim IsSuccess As Boolean = False

        Try
            IsSuccess = gf_USBLOCK_Close()

            If IsSuccess Then
                txtUSBClose.Text = "USB LOCK 장치 끊기에 성공하였습니다."
            Else
                txtUSBClose.Text = "USB LOCK 장치 끊기에 실패하였습니다."
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdUSBPass_Click(sender As Object, e As EventArgs) Handles cmdUSBPass.Click

        Dim IsSuccess As Boolean = False

        Try
            ' This handler does not check whether Open succeeded first, so the user chooses the
            ' order of the steps.
            IsSuccess = gf_USBLOCK_Password()

            If IsSuccess Then
                txtUSBPass.Text = "USB LOCK 암호 인증에 성공하였습니다."
            Else
                txtUSBPass.Text = "USB LOCK 암호 인증에 실패하였습니다."
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdUSBRead_Click(sender As Object, e As EventArgs) Handles cmdUSBRead.Click

        Dim IsSuccess As Boolean = False

        Try
            IsSuccess = gf_USBLOCK_Read()

            If IsSuccess Then
                txtUSBRead.Text = "USB LOCK 정품 인증에 성공하였습니다."
            Else
                txtUSBRead.Text = "USB LOCK 정품 인증에 실패하였습니다."
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdInit_Click(sender As Object, e As EventArgs) Handles cmdInit.Click

        Try
            ' All four result boxes and lstLog are emptied before gf_USBLOCK_Init runs, so no
            ' earlier result is left on screen.
            txtUSBOpen.Clear()
            txtUSBClose.Clear()
            txtUSBPass.Clear()
            txtUSBRead.Clear()
            lstLog.Items.Clear()
            gf_USBLOCK_Init()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdCheck_Click(sender As Object, e As EventArgs) Handles cmdCheck.Click

        Dim IsSuccess As Boolean = False

        Try
            ' Steps run in a fixed order: Init, Open, Password, Read, Close. A False result does
            ' not stop the later steps, but an exception skips all remaining steps.
            gf_USBLOCK_Init()
            IsSuccess = gf_USBLOCK_Open()
            If IsSuccess Then
                txtUSBOpen.Text = "USB LOCK 장치 연결에 성공하였습니다."
            Else
                txtUSBOpen.Text = "USB LOCK 장치 연결에 실패하였습니다."
            End If

            IsSuccess = gf_USBLOCK_Password()
            If IsSuccess Then
                txtUSBPass.Text = "USB LOCK 암호 인증에 성공하였습니다."
            Else
                txtUSBPass.Text = "USB LOCK 암호 인증에 실패하였습니다."
            End If

            IsSuccess = gf_USBLOCK_Read()
            If IsSuccess Then
                txtUSBRead.Text = "USB LOCK 정품 인증에 성공하였습니다."
            Else
                txtUSBRead.Text = "USB LOCK 정품 인증에 실패하였습니다."
            End If

            ' Close comes last in the sequence, after Password and Read.
            IsSuccess = gf_USBLOCK_Close()

            If IsSuccess Then
                txtUSBClose.Text = "USB LOCK 장치 끊기에 성공하였습니다."
            Else
                txtUSBClose.Text = "USB LOCK 장치 끊기에 실패하였습니다."
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The End statement stops the process at once, so the form's closing events are not raised.
    ''' </summary>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        End
    End Sub
End Class
