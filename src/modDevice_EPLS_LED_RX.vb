''' <summary>
''' Handles replies from the EPLS LED display board. gf_EPLSLED_RX checks the port, reads a
''' two-character code and calls one handler per code. Each handler logs a success message under
''' DEVICE_EPLS_LED without reading the reply contents, and the status handler also sets
''' ComPort(Index).Alive.
''' </summary>
Module modDevice_EPLS_LED_RX

    Dim SectionName As String = "DEVICE_EPLS_LED"

    Public Function gf_EPLSLED_RX(Index As Integer, asArg As String) As Boolean

        '//포트 없으면 종료
        If gf_ComPort_Check(Index) = False Then
            gf_EPLSLED_RX = False
            Exit Function
        End If

        Try

            ' Characters 16-17 are the sixth two-character field (index 5) when fields are
            ' separated by single spaces. Codes "94" and "95" both go to the show handler. Other
            ' codes fall through, and the function still returns True.
            Select Case Mid(asArg, 16, 2)
                Case "6A"
                    Call gf_EPLSLED_RX_Status(Index, asArg)
                Case "41"
                    Call gf_EPLSLED_RX_PowerOnOff(Index, asArg)
                Case "4A"
                    Call gf_EPLSLED_RX_Setting(Index, asArg)
                Case "94", "95"
                    Call gf_EPLSLED_RX_Show(Index, asArg)
            End Select

            gf_EPLSLED_RX = True

        Catch ex As Exception
            gf_EPLSLED_RX = False
        End Try

    End Function

    Public Function gf_EPLSLED_RX_Status(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrHandle

        ' Any reply routed here marks the port alive, whatever its payload.
        ComPort(Index).Alive = True
        Call gf_Log_Keep(SectionName, "전광판 상태 체크 수신에 성공하였습니다.(상태: 정상)")

        gf_EPLSLED_RX_Status = True

        Exit Function

ErrHandle:
        Call gf_Log_Keep(SectionName, "전광판 상태 체크 수신에 실패하였습니다.")
        gf_EPLSLED_RX_Status = False
    End Function

    Public Function gf_EPLSLED_RX_PowerOnOff(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrHandle

        Call gf_Log_Keep(SectionName, "전광판 전원 설정 수신에 성공하였습니다.")
        gf_EPLSLED_RX_PowerOnOff = True

        Exit Function

ErrHandle:
        Call gf_Log_Keep(SectionName, "전광판 전원 설정 수신에 실패하였습니다.")
        gf_EPLSLED_RX_PowerOnOff = False
    End Function

    Public Function gf_EPLSLED_RX_Setting(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrHandle

        Call gf_Log_Keep(SectionName, "전광판 화면 설정 수신에 성공하였습니다.")
        gf_EPLSLED_RX_Setting = True

        Exit Function

ErrHandle:
        Call gf_Log_Keep(SectionName, "전광판 화면 설정 수신에 실패하였습니다.")
        gf_EPLSLED_RX_Setting = False
    End Function

    Public Function gf_EPLSLED_RX_Show(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrHandle

        Call gf_Log_Keep(SectionName, "전광판 화면 출력 수신에 성공하였습니다.")
        gf_EPLSLED_RX_Show = True

        Exit Function

ErrHandle:
        Call gf_Log_Keep(SectionName, "전광판 화면 출력 수신에 실패하였습니다.")
        gf_EPLSLED_RX_Show = False
    End Function

End Module
