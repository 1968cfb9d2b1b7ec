Module modSystem_Aes

#Region "변수 선언부"

    Private SectionName As String = "SYSTEM_AES"

    Public gsAesKey As String = String.Empty

#End Region

#Region "AES 함수 영역"

    ''' <summary>
    ''' AES 초기화
    ''' </summary>
    ''' <returns></returns>
    Public Function gf_Aes_Create() As Boolean
        Try
            gsAesKey = "AES_KEY_PLACEHOLDER"
            gf_Aes_Create = True
        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "암호 생성에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_Aes_Create = False
        End Try
    End Function

    ''' <summary>
    ''' AES 해제
    ''' </summary>
    ''' <returns></returns>
    Public Function gf_Aes_Dispose() As Boolean
        Try
            gsAesKey = String.Empty
            gf_Log_Keep(SectionName, "암호 소멸에 성공하였습니다.")
            gf_Aes_Dispose = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "암호 소멸에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_Aes_Dispose = False
        End Try
    End Function

    ''' <summary>
    ''' AES 암호화
    ''' </summary>
    ''' <param name="asStr">원문</param>
    ''' <param name="asKey">키값</param>
    ''' <returns>암호문</returns>
    Public Function gf_Aes_Encrypt(asStr As String, asKey As String) As String
        Dim CipherText() As Byte                                                    ' 평문을 암호화한 결과를 담을 바이트 배열을 선언합니다.
        Dim Key() As Byte                                                           ' 사용할 암호화 키를 담을 바이트 배열을 선언합니다.
        Dim IV() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0,
                            &H0, &H0, &H0, &H0, &H0, &H0}                           ' IV로 사용할 바이트배열을 선언합니다.
        Dim retVal As String

        Dim MS As New IO.MemoryStream                                               ' 결과를 담을 메모리스트림을 선언합니다.
        Dim RInj As System.Security.Cryptography.RijndaelManaged                    ' Rijndael 클래스의 인스턴스를 선언합니다.
        Dim CS As System.Security.Cryptography.CryptoStream                         ' 암호화 작업을 담당할 CryptoStream 클래스의 인스턴스를 선언합니다.

        Dim Str() As Byte                                                           ' 평문을 담을 바이트 배열을 선언합니다.
        Dim KeyLen As Integer                                                       ' 암호화 키의 길이를 담을 변수를 선언합니다.

        Try
            asStr = f_Aes_StripNull(asStr)                                                  ' 입력된 평문에서 Nulls 문자를 제거합니다.
            Str = System.Text.Encoding.UTF8.GetBytes(asStr.ToCharArray)                 ' 입력된 평문을 바이트배열로 변환합니다.
            KeyLen = Len(asKey)                                                         ' 입력된 암호화 키의 길이를 측정합니다.

            '[ 암호화 키값을 32 바이트로 조정 시작 ]
            If KeyLen >= 32 Then
                asKey = Microsoft.VisualBasic.Left(asKey, 32)
            Else
                Dim Sp As Integer = 32 - KeyLen
                asKey = asKey & StrDup(Sp, "X")
            End If
            Key = System.Text.Encoding.ASCII.GetBytes(asKey.ToCharArray)
            '[ 암호화 키값을 32 바이트로 조정 끝 ]

            RInj = New System.Security.Cryptography.RijndaelManaged                     ' Rijndael 클래스의 인스턴스를 생성 및 할당합니다.
            ' (Rijndael 알고리즘의 블록사이즈는 128비트로 고정되어 있으며 변경할 수 없습니다.)

            CS = New System.Security.Cryptography.CryptoStream(MS, RInj.CreateEncryptor(Key, IV), System.Security.Cryptography.CryptoStreamMode.Write)
            ' CryptoStream클래스의 인스턴스를 생성합니다.
            ' (첫번째 입력인수는 출력스트림을 지정합니다. 이 경우 출력을 메모리(MS)로 설정합니다.)
            ' (두번째 입력인수는 암호화 수행 클래스를 지정합니다. 이 경우 RInj.CreateEncryptor()함수를 이용하여 Rijndael 암호화 클래스를 지정합니다.)
            ' (첫번째 RInj.CreateEncryptor()의 입력인수는 암호화 키 , 두번째인수는 IV를 의미합니다.)
            ' (세번째 입력인수는 스트림 작동모드를 지정합니다. 이 경우 쓰기모드로 지정합니다.)

            CS.Write(Str, 0, Str.Length)                                                ' 바이트배열로 변환된 평문을 암호화 스트림에 입력, 암호화를 수행합니다.
            CS.FlushFinalBlock()                                                        ' 마지막 블록을 처리하기 위해 FlushFinalBlock()함수를 이용해 강제로 버퍼에 있는 데이터를 비우고 정리합니다.

            CipherText = MS.ToArray                                                     ' 암호화된 바이트배열 정보를 가져옵니다. (출력스트림으로 메모리스트림(MS)을 지정했기 때문입니다.)

            RInj.Clear()                                                                ' Rijndael 인스턴스 해제
            CS.Clear()                                                                  ' CryptoStream 인스턴스 해제
            MS.Close()
            CS.Close()

            retVal = System.Convert.ToBase64String(CipherText)                          ' 바이트배열 형태의 암호문을 문자열형태로 변환시킵니다. (출력은 문자열입니다.)

            gf_Aes_Encrypt = retVal
        Catch ex As Exception
            gf_Log_Keep(SectionName, "암호화 실패하였습니다.(원인: " & ex.Message & ")")
            gf_Aes_Encrypt = ""
        End Try
    End Function

    ''' <summary>
    ''' AES 복호화
    ''' </summary>
    ''' <param name="asStr">암호문</param>
    ''' <param name="asKey">키값</param>
    ''' <returns>원문</returns>
    Public Function gf_Aes_Decrypt(asStr As String, asKey As String) As String
        Dim CipherText() As Byte                                                    ' 암호문을 담을 바이트 배열을 선언합니다.
        Dim Key() As Byte                                                           ' 사용할 암호화 키를 담을 바이트 배열을 선언합니다.
        Dim IV() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0,
                            &H0, &H0, &H0, &H0, &H0, &H0}                           ' IV로 사용할 바이트배열을 선언합니다.
        Dim retVal As String

        Dim MS As IO.MemoryStream                                               ' 결과를 담을 메모리스트림을 선언합니다.
        Dim RInj As New System.Security.Cryptography.RijndaelManaged                ' Rijndael 클래스의 인스턴스를 선언합니다.
        Dim CS As System.Security.Cryptography.CryptoStream                         ' 복호화 작업을 담당할 CryptoStream 클래스의 인스턴스를 선언합니다.

        Dim Str() As Byte                                                           ' 평문을 담을 바이트 배열을 선언합니다.
        Dim KeyLen As Integer                                                       ' 암호화 키의 길이를 담을 변수를 선언합니다.

        Try
            CipherText = Convert.FromBase64String(asStr)                                ' 문자열 형태인 암호문을 바이트배열로 변환시킵니다.
            KeyLen = Len(asKey)                                                         ' 입력된 암호화 키의 길이를 측정합니다.

            '[ 암호화 키값을 32 바이트로 조정 시작 ]
            If KeyLen >= 32 Then
                asKey = Microsoft.VisualBasic.Left(asKey, 32)
            Else
                Dim Sp As Integer = 32 - KeyLen
                asKey = asKey & StrDup(Sp, "X")
            End If
            Key = System.Text.Encoding.ASCII.GetBytes(asKey.ToCharArray)
            '[ 암호화 키값을 32 바이트로 조정 끝 ]

            ReDim Str(CipherText.Length)                                                ' 평문을 담을 바이트 배열의 크기를 조정합니다.
            MS = New System.IO.MemoryStream(CipherText)                                 ' 입력된 암호문 배열을 가지고 있는 메모리스트림을 생성합니다.

            CS = New System.Security.Cryptography.CryptoStream(MS, RInj.CreateDecryptor(Key, IV), System.Security.Cryptography.CryptoStreamMode.Read)
            ' CryptoStream클래스의 인스턴스를 생성합니다.
            ' (첫번째 입력인수는 입력스트림을 지정합니다. 이 경우 입력을 메모리(MS)로 설정합니다.)
            ' (두번째 입력인수는 복호화 수행 클래스를 지정합니다. 이 경우 RInj.CreateDecryptor()함수를 이용하여 Rijndael 복호화 클래스를 지정합니다.)
            ' (첫번째 RInj.CreateDecryptor()의 입력인수는 복호화 키 , 두번째인수는 IV를 의미합니다.)
            ' (세번째 입력인수는 스트림 작동모드를 지정합니다. 이 경우 읽기모드로 지정합니다.)

            CS.Read(Str, 0, Str.Length)                                                 ' 암호화 스트림에서 복호화된 문자열을 읽어옵니다. (바이트배열 출력)

            RInj.Clear()                                                                ' Rijndael 인스턴스 해제
            CS.Clear()                                                                  ' CryptoStream 인스턴스 해제
            MS.Close()
            CS.Close()

            retVal = f_Aes_StripNull(System.Text.Encoding.UTF8.GetString(Str))          ' 바이트배열로 리턴되는 평문에서 Nulls 문자열을 제거합니다.

            gf_Aes_Decrypt = retVal
        Catch ex As Exception
            gf_Log_Keep(SectionName, "복호화 실패하였습니다.(원인: " & ex.Message & ")")
            gf_Aes_Decrypt = ""
        End Try
    End Function

    ''' <summary>
    ''' 널문자 제거
    ''' </summary>
    ''' <param name="asStr">입력 문자</param>
    ''' <returns>변환 문자</returns>
    Private Function f_Aes_StripNull(asStr As String) As String
        Dim NullsPosition As Integer = 1
        Dim retVal As String = asStr
        Try
            Do While NullsPosition > 0
                NullsPosition = InStr(NullsPosition, retVal, Chr(0))
                If NullsPosition > 0 Then
                    retVal = Microsoft.VisualBasic.Left(retVal, NullsPosition - 1) & Microsoft.VisualBasic.Right(retVal, Microsoft.VisualBasic.Len(retVal) - NullsPosition)
                End If
                If NullsPosition > retVal.Length Then
                    Exit Do
                End If
            Loop
            f_Aes_StripNull = retVal
        Catch ex As Exception
            gf_Log_Keep(SectionName, "암호 변환 실패하였습니다.(원인: " & ex.Message & ")")
            f_Aes_StripNull = retVal
        End Try
    End Function

#End Region

End Module
