''' <summary>
''' The LanPort and ComPort slots and the settings tab indexes.
''' </summary>
Module XCons

    ''' <summary> LanPort 번호 (상위 1, 상위 2, LAN I/O 통제기) </summary>
    Public Enum enmSerialList_LanPort
        Host1 = 1
        Host2 = 2
        IOB = 3
    End Enum

    ''' <summary> ComPort 번호 (I/O 보드, LED 전광판) </summary>
    Public Enum enmSerialList_ComPort
        IOB = 1
        LED = 2
    End Enum

    ''' <summary> 환경설정 탭 번호 </summary>
    Public Enum enmSettings_Tab
        System = 0
        Host = 1
        Terminal = 2
        Camera = 3
        Plate = 4
        IOB = 5
        LED1 = 6
        LED2 = 7
    End Enum

End Module
