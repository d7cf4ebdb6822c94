' Wraps a native USB dongle library and keeps the dongle's state in public module flags and a
' shared handle. The expected order is gf_USBLOCK_Create to reset state, then gf_USBLOCK_Open to
' obtain USB_LOCK_Handle. gf_USBLOCK_Password then authenticates on that handle, and
' gf_USBLOCK_Read checks the product code stored on the device. gf_USBLOCK_Dispose closes the
' handle and resets everything again. Each step records its outcome in a flag and logs under
' SYSTEM_USBLOCK, and a failed read clears the flags so later checks see no usable dongle.
Imports System.Runtime.InteropServices

Module modSystem_USBLock
    '------------------------------------------------------------------------------------------------------------------------
    ' USB Lock Dll Load
    '------------------------------------------------------------------------------------------------------------------------
    <DllImport("lc1.dll")>
    Public Function LC_open(ByVal Vendor As Integer, ByVal Index As Integer, ByRef Handle As Integer) As Integer
    End Function

    <DllImport("lc1.dll")>
    Public Function LC_close(ByVal Handle As Integer) As Integer
    End Function

    ''' <summary>
    ''' gf_USBLOCK_Password treats a return of 0 as successful authentication.
    ''' </summary>
    <DllImport("lc1.dll")>
    Public Function LC_passwd(ByVal Handle As Integer, ByVal Flag As Integer, ByVal Password As String) As Integer
    End Function

    ''' <summary>
    ''' Buffer is declared ByRef as a single byte; gf_USBLOCK_Read passes the first element of its
    ''' array here as the place the native call writes into.
    ''' </summary>
    <DllImport("lc1.dll")>
    Public Function LC_read(ByVal Handle As Integer, ByVal Block As Integer, ByRef Buffer As Byte) As Integer
    End Function

    Private SectionName As String = "SYSTEM_USBLOCK"

    ''' <summary>
    ''' Status flags other code can read; Open, Pass and Read are set True by their matching steps,
    ''' while Flag is only ever cleared in this module.
    ''' </summary>
    Public USB_LOCK_Open As Boolean = False
    Public USB_LOCK_Pass As Boolean = False
    Public USB_LOCK_Read As Boolean = False
    Public USB_LOCK_Flag As Boolean = False
    Public USB_LOCK_Unlock As Boolean = False

    ''' <summary>
    ''' Filled by LC_open through its ByRef argument and reused by the close, password and read
    ''' calls; reset to zero by gf_USBLOCK_Init.
    ''' </summary>
    Public USB_LOCK_Handle As Integer = 0

    ''' <summary>
    ''' Resets flags and the handle without closing the device, so a live handle should be closed
    ''' first, as gf_USBLOCK_Dispose does.
    ''' </summary>
    Function gf_USBLOCK_Init() As Boolean
        Try
            USB_LOCK_Open = False
            USB_LOCK_Pass = False
            USB_LOCK_Read = False
            USB_LOCK_Flag = False
            USB_LOCK_Handle = 0

            gf_Log_Keep(SectionName, "USB LOCK 장치 초기화 성공하였습니다.")

            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "USB LOCK 장치 초기화 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try
    End Function

    '----------------------------------------------------------------------------------------------------
    ' 생성
    '----------------------------------------------------------------------------------------------------
    Function gf_USBLOCK_Create() As Boolean
        Try
            gf_USBLOCK_Init()

            gf_Log_Keep(SectionName, "USB LOCK 생성에 성공하였습니다.")

            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "USB LOCK 생성에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try
    End Function

    Function gf_USBLOCK_Dispose() As Boolean
        Try
            ' Close has to run before Init, because Init zeroes the handle that LC_close needs.
            gf_USBLOCK_Close()
            gf_USBLOCK_Init()

            gf_Log_Keep(SectionName, "USB LOCK 소멸에 성공하였습니다.")

            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "USB LOCK 소멸에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try
    End Function

    '----------------------------------------------------------------------------------------------------
    ' 열기
    '----------------------------------------------------------------------------------------------------
    Function gf_USBLOCK_Open() As Boolean
        Try
            Dim iRet As Long = -1

            ' Called with vendor and index 0; the resulting handle is written straight into
            ' USB_LOCK_Handle.
            iRet = LC_open(0, 0, USB_LOCK_Handle)

            ' Both 0 and 8 count as a successful open; any other code leaves USB_LOCK_Open False.
            If iRet = 0 Or iRet = 8 Then
                USB_LOCK_Open = True
                gf_Log_Keep(SectionName, "USB LOCK 장치 연결에 성공하였습니다.")
                Return True
            Else
                USB_LOCK_Open = False
                gf_Log_Keep(SectionName, "USB LOCK 장치 연결에 실패하였습니다.")
                Return False
            End If

        Catch Ex As Exception
            gf_Log_Keep(SectionName, "USB LOCK 장치 연결에 실패하였습니다." & Space(1) & "(원인 : " & Ex.ToString & ")")
            Return False

        End Try
    End Function

    '----------------------------------------------------------------------------------------------------
    ' 닫기
    '----------------------------------------------------------------------------------------------------
    Function gf_USBLOCK_Close() As Boolean
        Try
            Dim iRet As Long = -1

            iRet = LC_close(USB_LOCK_Handle)

            If iRet = 0 Then
                USB_LOCK_Open = False
                gf_Log_Keep(SectionName, "USB LOCK 장치 끊기에 성공하였습니다.")
                Return True
            Else
                ' USB_LOCK_Open is cleared on both return paths, whatever LC_close reports.
                USB_LOCK_Open = False
                gf_Log_Keep(SectionName, "USB LOCK 장치 끊기에 실패하였습니다.")
                Return False
            End If

        Catch Ex As Exception
            gf_Log_Keep(SectionName, "USB LOCK 장치 끊기에 실패하였습니다." & Space(1) & "(원인 : " & Ex.ToString & ")")
            Return False

        End Try
    End Function

    '----------------------------------------------------------------------------------------------------
    ' 읽기
    '----------------------------------------------------------------------------------------------------
    Function gf_USBLOCK_Password() As Boolean
        Try
            Dim iRet As Long = -1

            ' Flag argument 0 is passed unchanged, and USB_LOCK_Pass mirrors whether the call
            ' returned 0.
            iRet = LC_passwd(USB_LOCK_Handle, 0, "YOUR_DONGLE_PASSWORD")

            If iRet = 0 Then
                USB_LOCK_Pass = True
                gf_Log_Keep(SectionName, "USB LOCK 암호 인증에 성공하였습니다.")
                Return True
            Else
                USB_LOCK_Pass = False
                gf_Log_Keep(SectionName, "USB LOCK 암호 인증에 실패하였습니다.")
                Return False
            End If

        Catch Ex As Exception
            gf_Log_Keep(SectionName, "USB LOCK 암호 인증에 실패하였습니다." & Space(1) & "(원인 : " & Ex.ToString & ")")
            Return False

        End Try
    End Function

    Function gf_USBLOCK_Read() As Boolean
        Try
            Dim iRet As Long = -1
            ' An upper bound of 512 gives the array 513 bytes.
            Dim cbaBuffer(512) As Byte

            iRet = LC_read(USB_LOCK_Handle, 0, cbaBuffer(0))

            If iRet = 0 Then
                USB_LOCK_Read = True

                Dim sData As String = String.Empty

                ' The first 12 bytes, as many as the product code has.
                For IDX As Integer = 0 To 11
                    ' Each byte becomes one character through Chr, so the check below is an exact,
                    ' case-sensitive match on these 12 characters.
                    sData &= Chr(cbaBuffer(IDX))
                Next

                ' A mismatch clears Open, Pass and Flag but leaves USB_LOCK_Read True, and
                ' execution still reaches the success log and Return True; the return value
                ' follows only whether LC_read returned 0.
                If sData = "QUARITIA_LPR" Then
                    gf_Log_Keep(SectionName, "USB LOCK 정품 인증에 성공하였습니다.")
                Else
                    USB_LOCK_Open = False
                    USB_LOCK_Pass = False
                    USB_LOCK_Flag = False
                    gf_Log_Keep(SectionName, "USB LOCK 정품 인증에 실패하였습니다.")
                End If
            Else
                USB_LOCK_Open = False
                USB_LOCK_Pass = False
                USB_LOCK_Read = False
                USB_LOCK_Flag = False
                ' Init also zeroes the handle, so gf_USBLOCK_Open must run again before any
                ' further device call.
                gf_USBLOCK_Init()
                ' Skips past Return True to the shared failure log and Return False.
                GoTo Ng
            End If

            gf_Log_Keep(SectionName, "USB LOCK 정품 읽기에 성공하였습니다.")

            Return True
Ng:
            gf_Log_Keep(SectionName, "USB LOCK 정품 읽기에 실패하였습니다.")

            Return False

        Catch Ex As Exception
            gf_Log_Keep(SectionName, "USB LOCK 정품 읽기에 실패하였습니다." & Space(1) & "(원인 : " & Ex.ToString & ")")
            ' An exception during reading resets all state, the same as a failed read status.
            gf_USBLOCK_Init()
            Return False

        End Try
    End Function

End Module
