''' <summary>
''' Constants shared by the settings screen: the LanPort and ComPort slots and the settings tab indexes.
''' </summary>
Module XCons

    ''' <summary> LanPort 번호 (상위 1, 상위 2, LAN I/O 통제기) </summary>
    Public Enum enmSerialList_LanPort
        TcpSvr_0 = 1
        TcpSvr_1 = 2
        TcpCli_2 = 3
    End Enum

    ''' <summary> ComPort 번호 (I/O 보드, LED 전광판) </summary>
    Public Enum enmSerialList_ComPort
        Com_0 = 1
        Com_1 = 2
    End Enum

    ''' <summary> 환경설정 탭 번호 </summary>
    Public Enum enmError_File
        A_Add = 0
        B_Img = 1
        C_In = 2
        D_Out = 3
        E_Recog_In = 4
        F_Recog_Out = 5
        H_Display = 6
        I_System = 7
    End Enum

End Module
