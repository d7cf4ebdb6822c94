' Encrypts and decrypts ASCII text with Rijndael under a 32-byte key and a fixed 16-byte IV,
' returning ciphertext as Base64. gf_Aes_Create fills the shared gsAesKey and gf_Aes_Dispose
' empties it, while gf_Aes_Encrypt and gf_Aes_Decrypt take the key as a parameter. Both pad or cut
' that key the same way, so they derive identical key bytes. f_Aes_StripNull removes NUL
' characters before encryption and after decryption. Failures are logged under SYSTEM_AES and
' become False or an empty string.
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography

Module modSystem_Aes
    '------------------------------------------------------------------------------------------------------------------------
    ' AES 변수 선언
    '------------------------------------------------------------------------------------------------------------------------
    Private SectionName As String = "SYSTEM_AES"

    ''' <summary>
    ''' Key slot set by gf_Aes_Create and emptied by gf_Aes_Dispose; the encrypt and decrypt
    ''' functions do not read it, they use their asKey argument.
    ''' </summary>
    Public gsAesKey As String = String.Empty

    Public Function gf_Aes_Create() As Boolean
        Try
            gsAesKey = "YOUR_AES_KEY"

            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "암호 생성에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try
    End Function

    Public Function gf_Aes_Dispose() As Boolean
        Try
            gsAesKey = String.Empty

            gf_Log_Keep(SectionName, "암호 소멸에 성공하였습니다.")
            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "암호 소멸에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False

        End Try
    End Function


    Public Function gf_Aes_Encrypt(ByVal asStr As String, ByVal asKey As String) As String
        Dim bytePlainText As Byte()
        ' Must stay byte-for-byte equal to the array in gf_Aes_Decrypt, or earlier output can no
        ' longer be decrypted; 16 bytes matches the default 128-bit Rijndael block.
        Dim byteIV As Byte() = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, &H5B, &H2D, &H4E, &HE, &HD3, &H16, &H3E}
        Dim byteKey As Byte()
        Dim byteCypherText As Byte()
        Dim msEncrypt As New MemoryStream()
        Dim length, padLen As Integer

        Try
            ' Remove any nulls from the string to be encrypted
            asStr = f_Aes_StripNull(asStr)

            ' The Input string is converted to Bytes
            bytePlainText = Encoding.ASCII.GetBytes(asStr.ToCharArray())

            ' The key is adjusted to 32 bytes
            length = Len(asKey)
            ' Example: a 3-character key gets 29 "X" characters appended to reach 32, and a
            ' 40-character key keeps its first 32; either way GetBytes yields 32 bytes, a 256-bit
            ' key.
            If length >= 32 Then
                asKey = Left(asKey, 32)
            Else
                padLen = 32 - length
                asKey &= StrDup(padLen, "X")
            End If

            ' The Key is converted to Bytes
            byteKey = Encoding.ASCII.GetBytes(asKey.ToCharArray())

            ' Create the CryptoStream
            Dim cryStream As CryptoStream
            Dim aes As New RijndaelManaged
            cryStream = New CryptoStream(msEncrypt, aes.CreateEncryptor(byteKey, byteIV),
                                        CryptoStreamMode.Write)

            ' Encrypt it
            cryStream.Write(bytePlainText, 0, bytePlainText.Length)
            ' Writes the padded final block; without it ToArray would miss the end of the
            ' ciphertext.
            cryStream.FlushFinalBlock()
            byteCypherText = msEncrypt.ToArray()

            aes.Clear()
            cryStream.Clear()
            msEncrypt.Close()
            cryStream.Close()

            ' Return it as Base64 string
            Return Convert.ToBase64String(byteCypherText)

        Catch ex As Exception
            ' Any exception, such as a key the provider rejects, becomes an empty string instead
            ' of reaching the caller.
            gf_Log_Keep(SectionName, "암호화 실패하였습니다.(원인: " & ex.Message & ")")
            Return ""
        End Try
    End Function

    Public Function gf_Aes_Decrypt(ByVal asStr As String, ByVal asKey As String) As String
        Dim byteBuffer As Byte()
        Dim byteIV As Byte() = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, &H5B, &H2D, &H4E, &HE, &HD3, &H16, &H3E}
        Dim byteKey As Byte()
        Dim byteText As Byte()
        Dim length As Integer
        Dim padLen As Integer
        Dim msDecrypt As MemoryStream
        Dim cyDecrypt As CryptoStream
        Dim aes As New RijndaelManaged

        Try
            ' Convert from Base64 to binary
            byteBuffer = Convert.FromBase64String(asStr)

            ' The key is adjusted to 32 bytes
            length = Len(asKey)
            ' This key shaping must match gf_Aes_Encrypt exactly, or the derived key bytes differ.
            If length >= 32 Then
                asKey = Left(asKey, 32)
            Else
                padLen = 32 - length
                asKey &= StrDup(padLen, "X")
            End If

            ' The key is converted to Bytes
            byteKey = Encoding.ASCII.GetBytes(asKey.ToCharArray())

            ' Create the CryptoStream
            ReDim byteText(byteBuffer.Length)
            ' byteText is longer than the plaintext can be, so its unused tail stays zero;
            ' f_Aes_StripNull removes those zeros on return.
            msDecrypt = New MemoryStream(byteBuffer)
            cyDecrypt = New CryptoStream(msDecrypt, aes.CreateDecryptor(byteKey, byteIV),
                                        CryptoStreamMode.Read)

            ' Decrypt it
            cyDecrypt.Read(byteText, 0, byteText.Length)

            aes.Clear()
            cyDecrypt.Clear()
            msDecrypt.Close()
            cyDecrypt.Close()

            ' Remove any nulls as VB.NET does not like them!
            Return f_Aes_StripNull(Encoding.ASCII.GetString(byteText))

        Catch ex As Exception
            gf_Log_Keep(SectionName, "복호화 실패하였습니다.(원인: " & ex.Message & ")")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Cuts each Chr(0) out with 1-based InStr. Example: "a" &amp; Chr(0) &amp; "b" finds loc 2,
    ''' Left gives "a", Right(3 - 2) gives "b", result "ab". The search resumes at the same loc
    ''' because the next character has moved into it. It ends when InStr returns 0 or loc passes the
    ''' shortened string.
    ''' </summary>
    Private Function f_Aes_StripNull(ByVal asStr As String) As String
        Dim loc As Integer = 1
        Dim sStr As String = asStr

        Try
            Do While loc > 0
                loc = InStr(loc, sStr, Chr(0), vbBinaryCompare)

                If loc > 0 Then
                    sStr = Left(sStr, loc - 1) & Right(sStr, Len(sStr) - loc)
                End If

                If loc > sStr.Length Then Exit Do
            Loop

            Return sStr

        Catch ex As Exception
            gf_Log_Keep(SectionName, "암호 변환 실패하였습니다.(원인: " & ex.Message & ")")
            Return sStr
        End Try
    End Function

End Module
