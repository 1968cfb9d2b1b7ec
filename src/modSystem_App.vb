Option Strict Off
Option Explicit On

Imports System.Net
Imports System.Net.Sockets

Module modSystem_App

	'섹션 명
	Private SectionName As String = "SYSTEM_APP"

	'전역 변수 선언
	Public gbAppRun As Boolean = False
	Public gbAppSet As Boolean = False
	Public gbAppLock As Boolean = False
	Public gbAppExit As Boolean = False

	Public gsAppPath As String = String.Empty
	Public gsAppName As String = String.Empty
	Public gsAppDesc As String = String.Empty
	Public gsAppType As String = String.Empty
	Public gsAppVers As String = String.Empty
	Public gsAppPass As String = String.Empty
	Public gsAppShow As String = String.Empty
	Public gsAppMyID As String = String.Empty
	Public gsAppMyIP As String = String.Empty

	'  ******************************************************************************
	'  Function      	: gf_App_Init
	'  Description    	: 환경설정 클래스 데이터를 초기화하는 함수 (Cls -> File)
	'  Parameters   	: None
	'  Returns		    : True / False
	'  Value          	: None
	'  Date/Time		: 2021-03-01(월) 오후 10:26:57
	'  ******************************************************************************
	Public Function gf_App_Init() As Boolean

		Try
			'전역 객체 변수 초기화
			gbAppRun = False
			gbAppSet = False
			gbAppLock = False

			gsAppPath = String.Empty
			gsAppName = String.Empty
			gsAppDesc = String.Empty
			gsAppType = String.Empty
			gsAppVers = String.Empty
			gsAppPass = String.Empty
			gsAppShow = String.Empty
			gsAppMyID = String.Empty
			gsAppMyIP = String.Empty

			gf_Log_Keep(SectionName, "프로그램 초기화에 성공하였습니다.")
			gf_App_Init = True

		Catch ex As Exception
			gf_Log_Keep(SectionName, "프로그램 초기화에 실패하였습니다.(원인: " & ex.Message & ")")
			gf_App_Init = False

		End Try

	End Function


	'  ******************************************************************************
	'  Function      	: gf_App_Create
	'  Description    	: 환경설정 클래스를 생성하는 함수 (Cls <- File)
	'  Parameters   	: None
	'  Returns		    : True / False
	'  Value          	: None
	'  Date/Time		: 2021-03-01(월) 오후 10:26:57
	'  ******************************************************************************
	Public Function gf_App_Create() As Boolean

		' The order matters here. gf_App_Init clears the globals first, and gf_App_Path must run
		' before gf_App_Load because the ini path is built from gsAppPath. Each step catches its
		' own errors and its result is not checked, so this still returns True when a step has
		' failed.
		Try

			'디바이스 초기화
			gf_App_Init()

			'디바이스 정보 리드
			gf_App_Info()

			'디바이스 경로 리드
			gf_App_Path()

			'디바이스 ID 리드
			gf_App_MyID()

			'디바이스 IP 리드
			gf_App_MyIP()

			'디바이스 설정값 리드
			gf_App_Load()

			gf_Log_Keep(SectionName, "프로그램 생성에 성공하였습니다.")
			gf_App_Create = True

		Catch ex As Exception
			gsAppPath = ""
			gf_Log_Keep(SectionName, "프로그램 생성에 실패하였습니다.(원인: " & ex.Message & ")")
			gf_App_Create = False

		End Try

	End Function
	'  ******************************************************************************
	'  Function      	: gf_App_Dispose
	'  Description    	: 환경설정 클래스를 삭제하는 함수 (Cls -> File)
	'  Parameters   	: None
	'  Returns		    : True / False
	'  Value          	: None
	'  Date/Time		: 2021-03-01(월) 오후 10:26:57
	'  ******************************************************************************
	Public Function gf_App_Dispose() As Boolean

		Try
			'디바이스 초기화
			gf_App_Init()

			gf_Log_Keep(SectionName, "프로그램 소멸에 성공하였습니다.")
			gf_App_Dispose = True

		Catch ex As Exception
			gsAppPath = ""
			gf_Log_Keep(SectionName, "프로그램 소멸에 실패하였습니다.(원인: " & ex.Message & ")")
			gf_App_Dispose = False

		End Try

	End Function

	'  ******************************************************************************
	'  Function      	: gf_App_Info
	'  Description    	: 어플리케이션 설치 파일의 속성(타이틀, 설명) 정보를 얻어오는 함수
	'  Parameters   	: None
	'  Returns		    : True / False
	'  Value          	: None
	'  Date/Time		: 2021-03-01(월) 오후 10:26:57
	'  ******************************************************************************
	Public Function gf_App_Info() As Boolean

		Try

			'어플리케이션 이름 설정
			gsAppName = My.Application.Info.ProductName

			'어플리케이션 설명 설정
			gsAppDesc = My.Application.Info.Description

			'디바이스 버전 설정
			gsAppVers = "Ver" & Space(1) & My.Application.Info.Version.ToString()

			'디바이스 타입 설정
			gsAppType = "BUSINESS"

			gf_Log_Keep(SectionName, "프로그램 정보 불러오기에 성공하였습니다.")
			gf_App_Info = True

		Catch ex As Exception
			gf_Log_Keep(SectionName, "프로그램 정보 불러오기에 실패하였습니다.(원인: " & ex.Message & ")")
			gf_App_Info = False

		End Try

	End Function

	'  ******************************************************************************
	'  Function      	: gf_App_Path
	'  Description    	: 환경파일의 Open 경로 정보를 설정하는 함수
	'  Parameters   	: None
	'  Returns		    : True / False
	'  Value          	: None
	'  Date/Time		: 2021-03-01(월) 오후 10:26:57
	'  ******************************************************************************
	Public Function gf_App_Path() As Boolean

		Try

			'경로 초기화
			gsAppPath = AppDomain.CurrentDomain.BaseDirectory

			'설비 파일 체크
			If (gf_Fold_Exists(gsAppPath & "Ini\") = False) Then
				gf_Fold_Create(gsAppPath & "Ini\")
			End If
			If (gf_Fold_Exists(gsAppPath & "res\") = False) Then
				gf_Fold_Create(gsAppPath & "res\")
			End If

			gf_App_Path = True

		Catch ex As Exception
			gf_App_Path = False

		End Try

	End Function

	'  ******************************************************************************
	'  Function      	: gf_App_MyID
	'  Description    	: 환경파일의 물리 MAC주소를 가져오는 함수
	'  Parameters   	: None
	'  Returns		    : True / False
	'  Value          	: None
	'  Date/Time		: 2021-03-01(월) 오후 10:26:57
	'  ******************************************************************************
	Public Function gf_App_MyID() As Boolean
		' Adapter enumeration runs before the Try, so an error here reaches the caller rather than
		' returning False.
		Dim mNics As Net.NetworkInformation.NetworkInterface() = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
		Dim mNicObj As Net.NetworkInformation.NetworkInterface = Nothing
		Dim iCount As Integer = 0

		Try
			'맥주소를 반환하는 코드 
			For Each mNicObj In mNics
				If (iCount = 0) Then
					' Adapters with an empty physical address are passed over, and if none has
					' one, gsAppMyID keeps its earlier value. PhysicalAddress.ToString gives the
					' hex digits with no separators.
					If (Len(mNicObj.GetPhysicalAddress.ToString()) > 0) Then
						gsAppMyID = mNicObj.GetPhysicalAddress.ToString()
						iCount = iCount + 1
					End If
				Else
					iCount = iCount + 1
				End If
			Next

			'디바이스 ID 설정
			gf_Log_Keep(SectionName, "프로그램 ID 불러오기에 성공하였습니다.")
			gf_App_MyID = True

		Catch ex As Exception
			gf_Log_Keep(SectionName, "프로그램 ID 불러오기에 실패하였습니다.(원인: " & ex.Message & ")")
			gf_App_MyID = False

		End Try

	End Function

	'  ******************************************************************************
	'  Function      	: gf_App_MyIP
	'  Description    	: 환경파일의 내부 아이피 주소를 가져오는 함수
	'  Parameters   	: None
	'  Returns		    : True / False
	'  Value          	: None
	'  Date/Time		: 2021-03-01(월) 오후 10:26:57
	'  ******************************************************************************
	Public Function gf_App_MyIP() As Boolean
		' The host lookup runs before the Try, so a DNS failure is thrown to the caller instead of
		' returning False. gf_App_Create catches it.
		Dim mHostObj As Net.IPHostEntry = Net.Dns.GetHostEntry(Net.Dns.GetHostName())
		Dim mAddrObj As Net.IPAddress = Nothing
		Dim iCount As Integer = 0

		Try
			'아이피를 반환하는 코드
			For Each mAddrObj In mHostObj.AddressList

				'IPv4 가 적용된 것만 검출 (IPv4 형식)
				If (mAddrObj.AddressFamily = AddressFamily.InterNetwork) Then
					If (iCount = 0) Then
						gsAppMyIP = mAddrObj.ToString()
						iCount = iCount + 1
					Else
						iCount = iCount + 1
					End If
				End If
			Next

			'디바이스 IP 설정
			gf_Log_Keep(SectionName, "프로그램 IP 불러오기에 성공하였습니다.")
			gf_App_MyIP = True

		Catch ex As Exception
			gf_Log_Keep(SectionName, "프로그램 IP 불러오기에 실패하였습니다.(원인: " & ex.Message & ")")
			gf_App_MyIP = False

		End Try

	End Function

	'  ******************************************************************************
	'  Function      	: gf_App_Save
	'  Description    	: 환경파일을 Save 하는 함수 (File <- Cls)
	'  Parameters   	: None
	'  Returns		    : True / False
	'  Value          	: None
	'  Date/Time		: 2021-03-01(월) 오후 10:26:57
	'  ******************************************************************************
	Public Function gf_App_Save() As Boolean
		Dim ssTempData As String = String.Empty
		Dim ssFilePath As String = String.Empty
		Dim ssFileName As String = String.Empty
		Dim iCount As Integer = 0
		Dim aRow As ArrayList = New ArrayList

		Try
			Dim ssInifold As String = gsAppPath & "Ini\"
			ssFileName = "APP.ini"
			ssFilePath = ssInifold & ssFileName

			'설치 경로 인크립트
			aRow.Add(gf_Aes_Encrypt(gsAppPass, gsAesKey))

			' A StreamWriter opened with only a path overwrites the file, so APP.ini ends up
			' holding just the one encrypted line.
			Dim mWriter As New System.IO.StreamWriter(ssFilePath)

			'파일에 데이터 입력
			For iCount = 0 To aRow.Count - 1
				mWriter.WriteLine(aRow(iCount))
			Next

			'SW Close
			mWriter.Close()
			mWriter = Nothing

			gf_Log_Keep(SectionName, "프로그램 저장에 성공하였습니다.")
			gf_App_Save = True

		Catch ex As Exception
			gf_Log_Keep(SectionName, "프로그램 저장에 실패하였습니다.(원인: " & ex.Message & ")")
			gf_App_Save = False

		End Try
	End Function

	'  ******************************************************************************
	'  Function      	: gf_App_Load
	'  Description    	: 환경파일을 Load 하는 함수 (File -> Cls)
	'  Parameters   	: None
	'  Returns		    : True / False
	'  Value          	: None
	'  Date/Time		: 2021-03-01(월) 오후 10:26:57
	'  ******************************************************************************
	Public Function gf_App_Load() As Boolean
		Dim ssTempData As String = String.Empty
		Dim ssFilePath As String = String.Empty
		Dim ssFileName As String = String.Empty
		Dim ssParse As String = String.Empty
		Dim iCount As Integer = -1
		Dim aRow As ArrayList = New ArrayList

		Try
			'파일 체크
			Dim ssInifold As String = gsAppPath & "Ini\"
			ssFileName = "APP.ini"
			ssFilePath = ssInifold & ssFileName

			Dim mReader As New System.IO.StreamReader(ssFilePath)

			' The loop also stores the final Nothing, so aRow holds one more entry than the file
			' has lines.
			Do
				ssTempData = mReader.ReadLine
				aRow.Add(ssTempData)

			Loop Until ssTempData Is Nothing

			'StreamReader SW Close
			mReader.Close()
			mReader = Nothing

			iCount = -1

			iCount = iCount + 1
			' Only the first line is used, and it must be the encrypted password written by
			' gf_App_Save. A missing file throws in the reader and leaves gsAppPass unchanged.
			gsAppPass = gf_Aes_Decrypt(aRow(iCount), gsAesKey)

			gf_App_Load = True

		Catch ex As Exception
			gf_Log_Keep(SectionName, "프로그램 불러오기에 실패하였습니다.(원인: " & ex.Message & ")")
			gf_App_Load = False

		End Try

	End Function

	'  ******************************************************************************
	'  Function      	: gf_App_DeviceManager
	'  Description    	: 윈도우 장치관리자 호출 함수
	'  Parameters   	: None
	'  Returns		    : True / False
	'  Value          	: None
	'  Date/Time		: 2021-03-01(월) 오후 10:26:57
	'  ******************************************************************************
	Public Function gf_App_DeviceManager() As Boolean

		Dim mProcess As Process = Nothing

		Try
			'프로세스 정의
			mProcess = New Process

			'프로세스 속성 설정 
			mProcess.StartInfo.UseShellExecute = True
			mProcess.StartInfo.Arguments = ""
			mProcess.StartInfo.FileName = "devmgmt.msc"

			'프로세스 실행
			mProcess.Start()

			gf_Log_Keep(SectionName, "프로그램 장치관리자 불러오기에 성공하였습니다.")
			gf_App_DeviceManager = True

		Catch ex As Exception
			gf_Log_Keep(SectionName, "프로그램 장치관리자 불러오기에 실패하였습니다.(원인: " & ex.Message & ")")
			gf_App_DeviceManager = False

		End Try

	End Function

	'  ******************************************************************************
	'  Function      	: gf_App_Installing
	'  Description    	: 프로그램 부팅시 자동실행 등록 함수
	'  Parameters   	: None
	'  Returns		    : True / False
	'  Value          	: None
	'  Date/Time		: 2021-03-01(월) 오후 10:26:57
	'  ******************************************************************************
	Public Function gf_App_Installing() As Boolean
		Dim ssKeyName As String = String.Empty
		Dim ssKeyData As String = String.Empty

		Try
			'어플 키 설정
			ssKeyName = "IDEA_LPR_" & gsTerminalCode

			'어플 데이터 설정
			ssKeyData = Application.ExecutablePath

			'부팅 시 자동실행 등로
			My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\windows\CurrentVersion\Run", ssKeyName, ssKeyData)

			gf_Log_Keep(SectionName, "프로그램 부팅시 자동실행 등록에 성공하였습니다." & gsLocationCode)
			gf_App_Installing = True

		Catch ex As Exception
			gf_Log_Keep(SectionName, "프로그램 부팅시 자동실행 등록에 실패하였습니다.(원인: " & ex.Message & ")")
			gf_App_Installing = False

		End Try

	End Function

	'  ******************************************************************************
	'  Function      	: gf_App_ReInstalling
	'  Description    	: 프로그램 부팅시 자동실행 해지 함수
	'  Parameters   	: None
	'  Returns		    : True / False
	'  Value          	: None
	'  Date/Time		: 2021-03-01(월) 오후 10:26:57
	'  ******************************************************************************
	Public Function gf_App_ReInstalling() As Boolean
		Dim ssKeyName As String = String.Empty

		Try
			'어플 키 설정
			ssKeyName = "IDEA_LPR_" & gsTerminalCode

			'부팅 시 자동실행 해지
			Using loKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\windows\CurrentVersion\Run")
				loKey.DeleteValue(ssKeyName)
			End Using

			gf_Log_Keep(SectionName, "프로그램 부팅시 자동실행 해지에 성공하였습니다.")
			gf_App_ReInstalling = True

		Catch ex As Exception
			gf_Log_Keep(SectionName, "프로그램 부팅시 자동실행 해지에 실패하였습니다.(원인: " & ex.Message & ")")
			gf_App_ReInstalling = False

		End Try

	End Function

	'  ******************************************************************************
	'  Function      	: gf_App_SystemTime
	'  Description    	: 현재 Windon의 날짜와 시간을 입력한 날짜와 시간으로 변경
	'  Parameters   	: asDateTime - 변경하고 싶은 날짜와 시간
	'  Returns		    : True / False
	'  Value          	: None
	'  Date/Time		: 2021-03-01(월) 오후 10:26:57
	'  ******************************************************************************
	Public Function gf_App_SystemTime(asDateTime As String) As Boolean
		Dim adDateTime As Date

		Try
			'문자열을 시간 형식으로 변환
			adDateTime = Convert.ToDateTime(asDateTime)

			'날짜 시간 변경(하고 싶은 날짜/시간 입력)
			TimeOfDay = adDateTime

			'날짜 시간 변환
			DateString = Format(adDateTime, "yyyy-MM-dd")

			gf_App_SystemTime = True

		Catch ex As Exception
			gf_App_SystemTime = False

		End Try
	End Function

	'  ******************************************************************************
	'  Function      	: gf_App_ImgDelete
	'  Description    	: 환경파일의 이미지 폴더 내 월별 폴더외 파일 전체 삭제
	'  Parameters   	: anMonth - 보관할 개월 수
	'  Returns		    : True / False
	'  Value          	: None
	'  Date/Time		: 2021-03-01(월) 오후 10:26:57
	'  ******************************************************************************
	Public Function gf_App_ImgDelete(anMonth As Integer) As Boolean

		Dim iCount As Integer = 0
		Dim bData As Boolean = False
		Dim ssMonth As String() = New String(100) {}

		Try
			If (Len(gsImageFold) < 1) Then
				Return False
			End If

			'루트 경로 검출
			Select Case UCase(gsImageFold)
				Case "A:\", "B:\", "C:\", "D:\", "E:\", "F:\", "G:\", "H:\", "I:\", "J:\", "K:\", "L:\", "M:\", "N:\",
							"O:\", "P:\", "Q:\", "R:\", "S:\", "T:\", "U:\", "V:\", "W:\", "X:\", "Y:\", "Z:\"

					Return False
			End Select

			'체크 월 설정
			For iCount = 0 To anMonth
				ssMonth(iCount) = Format(DateAdd("M", 0 - iCount, Now), "yyyyMM")
			Next

			'현재 폴더 체크
			For Each foldName In My.Computer.FileSystem.GetDirectories(gsImageFold)
				bData = False

				'월 폴더 체크
				For iCount = 0 To anMonth
					' Right(foldName, 4) is the last folder name, a year. Any subfolder whose name
					' does not end in the year of a kept month is deleted with all its contents.
					If (Left(ssMonth(iCount), 4) = Right(foldName, 4)) Then
						bData = True
					End If
				Next

				If (bData = False) Then
					My.Computer.FileSystem.DeleteDirectory(foldName, FileIO.DeleteDirectoryOption.DeleteAllContents)
				End If
			Next

			'이번달 폴더 체크
			For Each foldName In My.Computer.FileSystem.GetDirectories(gsImageFold & Left(ssMonth(0), 4))
				bData = False

				'일 데이터 체크
				For iCount = 0 To anMonth
					' Month folders sit under the year as "yyyy\MM", so the last seven characters
					' are compared. Only the current year's folder is pruned this way, so when the
					' kept months span two years the older year folder is kept whole.
					If (Left(ssMonth(iCount), 4) & "\" & Right(ssMonth(iCount), 2) = Right(foldName, 7)) Then
						bData = True
					End If
				Next

				If (bData = False) Then
					My.Computer.FileSystem.DeleteDirectory(foldName, FileIO.DeleteDirectoryOption.DeleteAllContents)
				End If
			Next

			gf_App_ImgDelete = True

		Catch ex As Exception
			gf_App_ImgDelete = False

		End Try

	End Function

	'  ******************************************************************************
	'  Function      	: gf_App_LogDelete
	'  Description    	: 환경파일의 로그 폴더 내 월별 폴더외 파일 전체 삭제
	'  Parameters   	: anMonth - 보관할 개월 수
	'  Returns		    : True / False
	'  Value          	: None
	'  Date/Time		: 2021-03-01(월) 오후 10:26:57
	'  ******************************************************************************
	Public Function gf_App_LogDelete(anMonth As Integer) As Boolean

		Dim iCount As Integer = 0
		Dim bData As Boolean = False
		Dim ssMonth As String() = New String(100) {}

		Try
			If (Len(gsLogFold) < 1) Then
				Return False
			End If

			'루트 경로 검출
			Select Case UCase(gsLogFold)
				Case "A:\", "B:\", "C:\", "D:\", "E:\", "F:\", "G:\", "H:\", "I:\", "J:\", "K:\", "L:\", "M:\", "N:\",
							"O:\", "P:\", "Q:\", "R:\", "S:\", "T:\", "U:\", "V:\", "W:\", "X:\", "Y:\", "Z:\"

					Return False
			End Select

			'체크 월 설정
			For iCount = 0 To anMonth
				ssMonth(iCount) = Format(DateAdd("M", 0 - iCount, Now), "yyyyMM")
			Next

			'현재 폴더 체크
			For Each foldName In My.Computer.FileSystem.GetDirectories(gsLogFold)
				bData = False

				'월 폴더 체크
				For iCount = 0 To anMonth
					If (Left(ssMonth(iCount), 4) = Right(foldName, 4)) Then
						bData = True
					End If
				Next

				If (bData = False) Then
					My.Computer.FileSystem.DeleteDirectory(foldName, FileIO.DeleteDirectoryOption.DeleteAllContents)
				End If
			Next

			'이번달 폴더 체크
			For Each foldName In My.Computer.FileSystem.GetDirectories(gsLogFold & Left(ssMonth(0), 4))
				bData = False

				'일 데이터 체크
				For iCount = 0 To anMonth
					If (Left(ssMonth(iCount), 4) & "\" & Right(ssMonth(iCount), 2) = Right(foldName, 7)) Then
						bData = True
					End If
				Next

				If (bData = False) Then
					My.Computer.FileSystem.DeleteDirectory(foldName, FileIO.DeleteDirectoryOption.DeleteAllContents)
				End If
			Next

			gf_App_LogDelete = True

		Catch ex As Exception
			gf_App_LogDelete = False

		End Try

	End Function
End Module
