Partial Class frmSystem_Settings
    Inherits System.Windows.Forms.Form

    Friend WithEvents tabMenu As TabControl
    Friend WithEvents tabSystem As TabPage
    Friend WithEvents tabCamera As TabPage
    Friend WithEvents tabPlate As TabPage
    Friend WithEvents cmdSave As Button
    Friend WithEvents cmdClose As Button
    Friend WithEvents tabLED1 As TabPage
    Friend WithEvents panDB As Panel
    Friend WithEvents labDB As Label
    Friend WithEvents panDBName As Panel
    Friend WithEvents labDBName As Label
    Friend WithEvents cboDBName As ComboBox
    Friend WithEvents panDBType As Panel
    Friend WithEvents labDBType As Label
    Friend WithEvents cboDBType As ComboBox
    Friend WithEvents panDBPort As Panel
    Friend WithEvents labDBPort As Label
    Friend WithEvents cboDBPort As ComboBox
    Friend WithEvents panDBIPv4 As Panel
    Friend WithEvents labDBIPv4 As Label
    Friend WithEvents cboDBIPv4 As ComboBox
    Friend WithEvents panDBPass As Panel
    Friend WithEvents labDBPass As Label
    Friend WithEvents panDBUser As Panel
    Friend WithEvents labDBUser As Label
    Friend WithEvents cboDBUser As ComboBox
    Friend WithEvents cmdDBClose As Button
    Friend WithEvents cmdDBOpen As Button
    Friend WithEvents cmdDBStatus As Button
    Friend WithEvents panPlate As Panel
    Friend WithEvents labPlate As Label
    Friend WithEvents panPlateArea As Panel
    Friend WithEvents labPlateArea As Label
    Friend WithEvents cboPlateAreaLeft As ComboBox
    Friend WithEvents cboPlateAreaBottom As ComboBox
    Friend WithEvents cboPlateAreaRight As ComboBox
    Friend WithEvents cboPlateAreaTop As ComboBox
    Friend WithEvents panLED As Panel
    Friend WithEvents labLED As Label
    Friend WithEvents panLEDPort As Panel
    Friend WithEvents labLEDPort As Label
    Friend WithEvents cboLEDBaudRate As ComboBox
    Friend WithEvents cboLEDPortName As ComboBox
    Friend WithEvents tabIOB As TabPage
    Friend WithEvents panLEDShowType As Panel
    Friend WithEvents labLEDShowType As Label
    Friend WithEvents cboLEDShowType As ComboBox
    Friend WithEvents cmdLEDOff As Button
    Friend WithEvents cmdLEDOpen As Button
    Friend WithEvents cmdLEDOn As Button
    Friend WithEvents cmdLEDClose As Button
    Friend WithEvents panIOB As Panel
    Friend WithEvents labIOB As Label
    Friend WithEvents cmdIOBStrobe As Button
    Friend WithEvents cmdIOBOpen As Button
    Friend WithEvents cmdIOBLoop As Button
    Friend WithEvents cmdIOBClose As Button
    Friend WithEvents cboLEDShowTime As ComboBox
    Friend WithEvents panPlateYDeg As Panel
    Friend WithEvents labPlateYDeg As Label
    Friend WithEvents cboPlateYDeg As ComboBox
    Friend WithEvents panPlateXDeg As Panel
    Friend WithEvents labPlateXDeg As Label
    Friend WithEvents cboPlateXDeg As ComboBox
    Friend WithEvents panPlateYRatio As Panel
    Friend WithEvents labPlateYRatio As Label

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.tabMenu = New TabControl With {.Name = "tabMenu", .Location = New Point(6, 6), .Size = New Size(1000, 640)}
        Me.cmdAbout = New Button With {.Name = "cmdAbout", .Text = "정보", .Location = New Point(6, 654), .Size = New Size(100, 40)}
        Me.cmdLoad = New Button With {.Name = "cmdLoad", .Text = "조회", .Location = New Point(694, 654), .Size = New Size(100, 40)}
        Me.cmdSave = New Button With {.Name = "cmdSave", .Text = "저장", .Location = New Point(800, 654), .Size = New Size(100, 40)}
        Me.cmdClose = New Button With {.Name = "cmdClose", .Text = "닫기", .Location = New Point(906, 654), .Size = New Size(100, 40)}
        Me.tabSystem = New TabPage With {.Name = "tabSystem", .Text = "시스템", .UseVisualStyleBackColor = True}
        Me.panDB = New Panel With {.Name = "panDB", .Location = New Point(8, 8), .Size = New Size(560, 26), .BackColor = Color.SteelBlue}
        Me.labDB = New Label With {.Name = "labDB", .Location = New Point(0, 0), .Size = New Size(560, 26), .Text = "데이터베이스", .ForeColor = Color.White, .Font = New Font(Me.Font, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Me.labDBType = New Label With {.Name = "labDBType", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "종류", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboDBType = New ComboBox With {.Name = "cboDBType", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.panDBType = New Panel With {.Name = "panDBType", .Location = New Point(8, 38), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labDBIPv4 = New Label With {.Name = "labDBIPv4", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "IP 주소", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboDBIPv4 = New ComboBox With {.Name = "cboDBIPv4", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.panDBIPv4 = New Panel With {.Name = "panDBIPv4", .Location = New Point(8, 74), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labDBPort = New Label With {.Name = "labDBPort", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "포트", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboDBPort = New ComboBox With {.Name = "cboDBPort", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.panDBPort = New Panel With {.Name = "panDBPort", .Location = New Point(8, 110), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labDBName = New Label With {.Name = "labDBName", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "DB 이름", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboDBName = New ComboBox With {.Name = "cboDBName", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.panDBName = New Panel With {.Name = "panDBName", .Location = New Point(8, 146), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labDBUser = New Label With {.Name = "labDBUser", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "사용자", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboDBUser = New ComboBox With {.Name = "cboDBUser", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.panDBUser = New Panel With {.Name = "panDBUser", .Location = New Point(8, 182), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labDBPass = New Label With {.Name = "labDBPass", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "비밀번호", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.txtDBPass = New TextBox With {.Name = "txtDBPass", .Location = New Point(126, 4), .Size = New Size(160, 22), .PasswordChar = "*"c}
        Me.panDBPass = New Panel With {.Name = "panDBPass", .Location = New Point(8, 218), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.panImg = New Panel With {.Name = "panImg", .Location = New Point(8, 254), .Size = New Size(560, 26), .BackColor = Color.SteelBlue}
        Me.labImg = New Label With {.Name = "labImg", .Location = New Point(0, 0), .Size = New Size(560, 26), .Text = "이미지", .ForeColor = Color.White, .Font = New Font(Me.Font, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Me.labImgFold = New Label With {.Name = "labImgFold", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "저장 폴더", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboImgFold = New ComboBox With {.Name = "cboImgFold", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cmdImgFold = New Button With {.Name = "cmdImgFold", .Location = New Point(292, 4), .Size = New Size(70, 24), .Text = "찾기"}
        Me.panImgFold = New Panel With {.Name = "panImgFold", .Location = New Point(8, 284), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.panLog = New Panel With {.Name = "panLog", .Location = New Point(8, 320), .Size = New Size(560, 26), .BackColor = Color.SteelBlue}
        Me.labLog = New Label With {.Name = "labLog", .Location = New Point(0, 0), .Size = New Size(560, 26), .Text = "로그", .ForeColor = Color.White, .Font = New Font(Me.Font, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Me.labLogFold = New Label With {.Name = "labLogFold", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "저장 폴더", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLogFold = New ComboBox With {.Name = "cboLogFold", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cmdLogFold = New Button With {.Name = "cmdLogFold", .Location = New Point(292, 4), .Size = New Size(70, 24), .Text = "찾기"}
        Me.panLogFold = New Panel With {.Name = "panLogFold", .Location = New Point(8, 350), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labAppPass = New Label With {.Name = "labAppPass", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "관리 비밀번호", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.txtAppPass = New TextBox With {.Name = "txtAppPass", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.panAppPass = New Panel With {.Name = "panAppPass", .Location = New Point(8, 386), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.Panel1 = New Panel With {.Name = "Panel1", .Location = New Point(8, 422), .Size = New Size(560, 8)}
        Me.cmdDBOpen = New Button With {.Name = "cmdDBOpen", .Location = New Point(590, 8), .Size = New Size(120, 36), .Text = "DB 연결"}
        Me.cmdDBClose = New Button With {.Name = "cmdDBClose", .Location = New Point(716, 8), .Size = New Size(120, 36), .Text = "DB 끊기"}
        Me.cmdDBStatus = New Button With {.Name = "cmdDBStatus", .Location = New Point(842, 8), .Size = New Size(120, 36), .Text = "DB 상태"}
        Me.chkUncar = New CheckBox With {.Name = "chkUncar", .Location = New Point(590, 48), .Size = New Size(370, 28), .Text = "미등록 차량 저장"}
        Me.cmdInstalling = New Button With {.Name = "cmdInstalling", .Location = New Point(590, 80), .Size = New Size(120, 36), .Text = "자동실행 등록"}
        Me.cmdReInstalling = New Button With {.Name = "cmdReInstalling", .Location = New Point(716, 80), .Size = New Size(120, 36), .Text = "자동실행 해지"}
        Me.tabHost = New TabPage With {.Name = "tabHost", .Text = "포트", .UseVisualStyleBackColor = True}
        Me.panLanport1 = New Panel With {.Name = "panLanport1", .Location = New Point(8, 8), .Size = New Size(560, 26), .BackColor = Color.SteelBlue}
        Me.labLanport1 = New Label With {.Name = "labLanport1", .Location = New Point(0, 0), .Size = New Size(560, 26), .Text = "호스트 1", .ForeColor = Color.White, .Font = New Font(Me.Font, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Me.labLanPortIP1 = New Label With {.Name = "labLanPortIP1", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "IP 주소", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLanPortIP1 = New ComboBox With {.Name = "cboLanPortIP1", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.panLanPortIP1 = New Panel With {.Name = "panLanPortIP1", .Location = New Point(8, 38), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLanPortNo1 = New Label With {.Name = "labLanPortNo1", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "포트", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLanPortNo1 = New ComboBox With {.Name = "cboLanPortNo1", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.panLanPortNo1 = New Panel With {.Name = "panLanPortNo1", .Location = New Point(8, 74), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.panLanport2 = New Panel With {.Name = "panLanport2", .Location = New Point(8, 110), .Size = New Size(560, 26), .BackColor = Color.SteelBlue}
        Me.labLanport2 = New Label With {.Name = "labLanport2", .Location = New Point(0, 0), .Size = New Size(560, 26), .Text = "호스트 2", .ForeColor = Color.White, .Font = New Font(Me.Font, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Me.labLanPortIP2 = New Label With {.Name = "labLanPortIP2", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "IP 주소", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLanPortIP2 = New ComboBox With {.Name = "cboLanPortIP2", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.panLanPortIP2 = New Panel With {.Name = "panLanPortIP2", .Location = New Point(8, 140), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLanPortNo2 = New Label With {.Name = "labLanPortNo2", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "포트", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLanPortNo2 = New ComboBox With {.Name = "cboLanPortNo2", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.panLanPortNo2 = New Panel With {.Name = "panLanPortNo2", .Location = New Point(8, 176), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.cmdLanOpen1 = New Button With {.Name = "cmdLanOpen1", .Location = New Point(590, 8), .Size = New Size(120, 36), .Text = "호스트1 연결"}
        Me.cmdLanClose1 = New Button With {.Name = "cmdLanClose1", .Location = New Point(716, 8), .Size = New Size(120, 36), .Text = "호스트1 끊기"}
        Me.cmdLanStatus1 = New Button With {.Name = "cmdLanStatus1", .Location = New Point(842, 8), .Size = New Size(120, 36), .Text = "호스트1 상태"}
        Me.cmdLanOpen2 = New Button With {.Name = "cmdLanOpen2", .Location = New Point(590, 48), .Size = New Size(120, 36), .Text = "호스트2 연결"}
        Me.cmdLanClose2 = New Button With {.Name = "cmdLanClose2", .Location = New Point(716, 48), .Size = New Size(120, 36), .Text = "호스트2 끊기"}
        Me.cmdLanStatus2 = New Button With {.Name = "cmdLanStatus2", .Location = New Point(842, 48), .Size = New Size(120, 36), .Text = "호스트2 상태"}
        Me.Label2 = New Label With {.Name = "Label2", .Location = New Point(590, 88), .Size = New Size(370, 28), .Text = "호스트 통신", .TextAlign = ContentAlignment.MiddleLeft, .Font = New Font(Me.Font, FontStyle.Bold)}
        Me.tabTerminal = New TabPage With {.Name = "tabTerminal", .Text = "게이트", .UseVisualStyleBackColor = True}
        Me.panTerminal = New Panel With {.Name = "panTerminal", .Location = New Point(8, 8), .Size = New Size(560, 26), .BackColor = Color.SteelBlue}
        Me.labTerminal = New Label With {.Name = "labTerminal", .Location = New Point(0, 0), .Size = New Size(560, 26), .Text = "시설 정보", .ForeColor = Color.White, .Font = New Font(Me.Font, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Me.panGate = New Panel With {.Name = "panGate", .Location = New Point(8, 38), .Size = New Size(560, 26), .BackColor = Color.SteelBlue}
        Me.labGate = New Label With {.Name = "labGate", .Location = New Point(0, 0), .Size = New Size(560, 26), .Text = "출입문", .ForeColor = Color.White, .Font = New Font(Me.Font, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Me.labLocationCode = New Label With {.Name = "labLocationCode", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "지역", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLocationCode = New ComboBox With {.Name = "cboLocationCode", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLocationName = New ComboBox With {.Name = "cboLocationName", .Location = New Point(292, 4), .Size = New Size(160, 22)}
        Me.panLocationCode = New Panel With {.Name = "panLocationCode", .Location = New Point(8, 68), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labTerminalCode = New Label With {.Name = "labTerminalCode", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "터미널", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboTerminalCode = New ComboBox With {.Name = "cboTerminalCode", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboTerminalName = New ComboBox With {.Name = "cboTerminalName", .Location = New Point(292, 4), .Size = New Size(160, 22)}
        Me.panTerminalCode = New Panel With {.Name = "panTerminalCode", .Location = New Point(8, 104), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLookCode = New Label With {.Name = "labLookCode", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "조회", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLookCode = New ComboBox With {.Name = "cboLookCode", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLookName = New ComboBox With {.Name = "cboLookName", .Location = New Point(292, 4), .Size = New Size(160, 22)}
        Me.panLookCode = New Panel With {.Name = "panLookCode", .Location = New Point(8, 140), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labGateCode = New Label With {.Name = "labGateCode", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "출입시설", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboGateCode = New ComboBox With {.Name = "cboGateCode", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboGateName = New ComboBox With {.Name = "cboGateName", .Location = New Point(292, 4), .Size = New Size(160, 22)}
        Me.panGateCode = New Panel With {.Name = "panGateCode", .Location = New Point(8, 176), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labGateType = New Label With {.Name = "labGateType", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "출입 타입", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboGateType = New ComboBox With {.Name = "cboGateType", .Location = New Point(126, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panGateType = New Panel With {.Name = "panGateType", .Location = New Point(8, 212), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labGateMode = New Label With {.Name = "labGateMode", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "작동 모드", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboGateMode = New ComboBox With {.Name = "cboGateMode", .Location = New Point(126, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panGateMode = New Panel With {.Name = "panGateMode", .Location = New Point(8, 248), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labGateOpen = New Label With {.Name = "labGateOpen", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "개방 방식", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboGateOpen = New ComboBox With {.Name = "cboGateOpen", .Location = New Point(126, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panGateOpen = New Panel With {.Name = "panGateOpen", .Location = New Point(8, 284), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labGateDown = New Label With {.Name = "labGateDown", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "닫힘 방식", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboGateDown = New ComboBox With {.Name = "cboGateDown", .Location = New Point(126, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panGateDown = New Panel With {.Name = "panGateDown", .Location = New Point(8, 320), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labRestrictPass = New Label With {.Name = "labRestrictPass", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "제한 통과", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.chkRestrictPass1 = New CheckBox With {.Name = "chkRestrictPass1", .Location = New Point(126, 4), .Size = New Size(120, 24), .Text = "제한 1 차단"}
        Me.chkRestrictPass2 = New CheckBox With {.Name = "chkRestrictPass2", .Location = New Point(252, 4), .Size = New Size(120, 24), .Text = "제한 2 차단"}
        Me.labRestrictTime = New Label With {.Name = "labRestrictTime", .Location = New Point(378, 4), .Size = New Size(120, 24), .Text = "(제한시간)", .TextAlign = ContentAlignment.MiddleLeft}
        Me.panGateOption1 = New Panel With {.Name = "panGateOption1", .Location = New Point(8, 356), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.chkRestrictTime1 = New CheckBox With {.Name = "chkRestrictTime1", .Location = New Point(8, 4), .Size = New Size(120, 24), .Text = "제한시간 1"}
        Me.labRestrictSTime1 = New Label With {.Name = "labRestrictSTime1", .Location = New Point(134, 4), .Size = New Size(36, 24), .Text = "시작", .TextAlign = ContentAlignment.MiddleLeft}
        Me.dtpRestrictSTime1 = New DateTimePicker With {.Name = "dtpRestrictSTime1", .Location = New Point(176, 4), .Size = New Size(95, 22), .Format = DateTimePickerFormat.Custom, .CustomFormat = "HH:mm:ss", .ShowUpDown = True}
        Me.labRestrictETime1 = New Label With {.Name = "labRestrictETime1", .Location = New Point(277, 4), .Size = New Size(36, 24), .Text = "종료", .TextAlign = ContentAlignment.MiddleLeft}
        Me.dtpRestrictETime1 = New DateTimePicker With {.Name = "dtpRestrictETime1", .Location = New Point(319, 4), .Size = New Size(95, 22), .Format = DateTimePickerFormat.Custom, .CustomFormat = "HH:mm:ss", .ShowUpDown = True}
        Me.chkRestrictTime2 = New CheckBox With {.Name = "chkRestrictTime2", .Location = New Point(8, 32), .Size = New Size(120, 24), .Text = "제한시간 2"}
        Me.labRestrictSTime2 = New Label With {.Name = "labRestrictSTime2", .Location = New Point(134, 32), .Size = New Size(36, 24), .Text = "시작", .TextAlign = ContentAlignment.MiddleLeft}
        Me.dtpRestrictSTime2 = New DateTimePicker With {.Name = "dtpRestrictSTime2", .Location = New Point(176, 32), .Size = New Size(95, 22), .Format = DateTimePickerFormat.Custom, .CustomFormat = "HH:mm:ss", .ShowUpDown = True}
        Me.labRestrictETime2 = New Label With {.Name = "labRestrictETime2", .Location = New Point(277, 32), .Size = New Size(36, 24), .Text = "종료", .TextAlign = ContentAlignment.MiddleLeft}
        Me.dtpRestrictETime2 = New DateTimePicker With {.Name = "dtpRestrictETime2", .Location = New Point(319, 32), .Size = New Size(95, 22), .Format = DateTimePickerFormat.Custom, .CustomFormat = "HH:mm:ss", .ShowUpDown = True}
        Me.panGateOption2 = New Panel With {.Name = "panGateOption2", .Location = New Point(8, 392), .Size = New Size(560, 60), .BackColor = Color.WhiteSmoke}
        Me.chkAutoPassFailed = New CheckBox With {.Name = "chkAutoPassFailed", .Location = New Point(8, 4), .Size = New Size(120, 24), .Text = "인식실패 자동통과"}
        Me.chkAutoPassRetail = New CheckBox With {.Name = "chkAutoPassRetail", .Location = New Point(134, 4), .Size = New Size(120, 24), .Text = "불일치 자동통과"}
        Me.chkAutoPassTime1 = New CheckBox With {.Name = "chkAutoPassTime1", .Location = New Point(8, 32), .Size = New Size(120, 24), .Text = "자동통과 1"}
        Me.labAutoPassSTime1 = New Label With {.Name = "labAutoPassSTime1", .Location = New Point(134, 32), .Size = New Size(36, 24), .Text = "시작", .TextAlign = ContentAlignment.MiddleLeft}
        Me.dtpAutoPassSTime1 = New DateTimePicker With {.Name = "dtpAutoPassSTime1", .Location = New Point(176, 32), .Size = New Size(95, 22), .Format = DateTimePickerFormat.Custom, .CustomFormat = "HH:mm:ss", .ShowUpDown = True}
        Me.labAutoPassETime1 = New Label With {.Name = "labAutoPassETime1", .Location = New Point(277, 32), .Size = New Size(36, 24), .Text = "종료", .TextAlign = ContentAlignment.MiddleLeft}
        Me.dtpAutoPassETime1 = New DateTimePicker With {.Name = "dtpAutoPassETime1", .Location = New Point(319, 32), .Size = New Size(95, 22), .Format = DateTimePickerFormat.Custom, .CustomFormat = "HH:mm:ss", .ShowUpDown = True}
        Me.chkAutoPassTime2 = New CheckBox With {.Name = "chkAutoPassTime2", .Location = New Point(8, 60), .Size = New Size(120, 24), .Text = "자동통과 2"}
        Me.labAutoPassSTime2 = New Label With {.Name = "labAutoPassSTime2", .Location = New Point(134, 60), .Size = New Size(36, 24), .Text = "시작", .TextAlign = ContentAlignment.MiddleLeft}
        Me.dtpAutoPassSTime2 = New DateTimePicker With {.Name = "dtpAutoPassSTime2", .Location = New Point(176, 60), .Size = New Size(95, 22), .Format = DateTimePickerFormat.Custom, .CustomFormat = "HH:mm:ss", .ShowUpDown = True}
        Me.labAutoPassETime2 = New Label With {.Name = "labAutoPassETime2", .Location = New Point(277, 60), .Size = New Size(36, 24), .Text = "종료", .TextAlign = ContentAlignment.MiddleLeft}
        Me.dtpAutoPassETime2 = New DateTimePicker With {.Name = "dtpAutoPassETime2", .Location = New Point(319, 60), .Size = New Size(95, 22), .Format = DateTimePickerFormat.Custom, .CustomFormat = "HH:mm:ss", .ShowUpDown = True}
        Me.panGateOption3 = New Panel With {.Name = "panGateOption3", .Location = New Point(8, 456), .Size = New Size(560, 88), .BackColor = Color.WhiteSmoke}
        Me.tabCamera = New TabPage With {.Name = "tabCamera", .Text = "카메라", .UseVisualStyleBackColor = True}
        Me.panCamera = New Panel With {.Name = "panCamera", .Location = New Point(8, 8), .Size = New Size(560, 26), .BackColor = Color.SteelBlue}
        Me.labCamera = New Label With {.Name = "labCamera", .Location = New Point(0, 0), .Size = New Size(560, 26), .Text = "카메라", .ForeColor = Color.White, .Font = New Font(Me.Font, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Me.labCameraCode = New Label With {.Name = "labCameraCode", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "시리얼 번호", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboCameraCode = New ComboBox With {.Name = "cboCameraCode", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.panCameraCode = New Panel With {.Name = "panCameraCode", .Location = New Point(8, 38), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labCameraGainMode = New Label With {.Name = "labCameraGainMode", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "조도 모드", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.radCameraGainMode1 = New RadioButton With {.Name = "radCameraGainMode1", .Location = New Point(126, 4), .Size = New Size(95, 24), .Text = "명암 자동"}
        Me.radCameraGainMode2 = New RadioButton With {.Name = "radCameraGainMode2", .Location = New Point(227, 4), .Size = New Size(95, 24), .Text = "월별 표"}
        Me.radCameraGainMode3 = New RadioButton With {.Name = "radCameraGainMode3", .Location = New Point(328, 4), .Size = New Size(95, 24), .Text = "고정값"}
        Me.panCameraGainMode = New Panel With {.Name = "panCameraGainMode", .Location = New Point(8, 74), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labCameraGain = New Label With {.Name = "labCameraGain", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "밝기(Gain)", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboCameraGain = New ComboBox With {.Name = "cboCameraGain", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.labCameraGainUnit = New Label With {.Name = "labCameraGainUnit", .Location = New Point(292, 4), .Size = New Size(60, 24), .Text = "Raw", .TextAlign = ContentAlignment.MiddleLeft}
        Me.panCameraGain = New Panel With {.Name = "panCameraGain", .Location = New Point(8, 110), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labCameraExposure = New Label With {.Name = "labCameraExposure", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "셔터", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboCameraShutter = New ComboBox With {.Name = "cboCameraShutter", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.labCameraShutterUnit = New Label With {.Name = "labCameraShutterUnit", .Location = New Point(292, 4), .Size = New Size(60, 24), .Text = "us", .TextAlign = ContentAlignment.MiddleLeft}
        Me.Panel2 = New Panel With {.Name = "Panel2", .Location = New Point(8, 146), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labCameraLumaMin = New Label With {.Name = "labCameraLumaMin", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "명암 최소", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboCameraLumaMin = New ComboBox With {.Name = "cboCameraLumaMin", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.labCameraLumaMinUnit = New Label With {.Name = "labCameraLumaMinUnit", .Location = New Point(292, 4), .Size = New Size(60, 24), .Text = "Luma", .TextAlign = ContentAlignment.MiddleLeft}
        Me.panCameraLumaMin = New Panel With {.Name = "panCameraLumaMin", .Location = New Point(8, 182), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labCameraLumaMax = New Label With {.Name = "labCameraLumaMax", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "명암 최대", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboCameraLumaMax = New ComboBox With {.Name = "cboCameraLumaMax", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.labCameraLumaMaxUnit = New Label With {.Name = "labCameraLumaMaxUnit", .Location = New Point(292, 4), .Size = New Size(60, 24), .Text = "Luma", .TextAlign = ContentAlignment.MiddleLeft}
        Me.panCameraLumaMax = New Panel With {.Name = "panCameraLumaMax", .Location = New Point(8, 218), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labAgingTime = New Label With {.Name = "labAgingTime", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "자동 촬영", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboAgingTime = New ComboBox With {.Name = "cboAgingTime", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.labAgingTimeUnit = New Label With {.Name = "labAgingTimeUnit", .Location = New Point(292, 4), .Size = New Size(60, 24), .Text = "초", .TextAlign = ContentAlignment.MiddleLeft}
        Me.cmdAgingStart = New Button With {.Name = "cmdAgingStart", .Location = New Point(358, 4), .Size = New Size(70, 24), .Text = "시작"}
        Me.cmdAgingStop = New Button With {.Name = "cmdAgingStop", .Location = New Point(434, 4), .Size = New Size(70, 24), .Text = "정지"}
        Me.panAgingTime = New Panel With {.Name = "panAgingTime", .Location = New Point(8, 254), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.Label3 = New Label With {.Name = "Label3", .Location = New Point(590, 8), .Size = New Size(370, 28), .Text = "카메라 제어", .TextAlign = ContentAlignment.MiddleLeft, .Font = New Font(Me.Font, FontStyle.Bold)}
        Me.cmdCameraFind = New Button With {.Name = "cmdCameraFind", .Location = New Point(590, 40), .Size = New Size(120, 36), .Text = "카메라 찾기"}
        Me.cmdCameraInfo = New Button With {.Name = "cmdCameraInfo", .Location = New Point(716, 40), .Size = New Size(120, 36), .Text = "카메라 정보"}
        Me.cmdCameraOpen = New Button With {.Name = "cmdCameraOpen", .Location = New Point(842, 40), .Size = New Size(120, 36), .Text = "카메라 연결"}
        Me.cmdCameraClose = New Button With {.Name = "cmdCameraClose", .Location = New Point(590, 80), .Size = New Size(120, 36), .Text = "카메라 끊기"}
        Me.cmdLiveStart = New Button With {.Name = "cmdLiveStart", .Location = New Point(716, 80), .Size = New Size(120, 36), .Text = "라이브 시작"}
        Me.cmdLiveStop = New Button With {.Name = "cmdLiveStop", .Location = New Point(842, 80), .Size = New Size(120, 36), .Text = "라이브 정지"}
        Me.cmdTriggerStart = New Button With {.Name = "cmdTriggerStart", .Location = New Point(590, 120), .Size = New Size(120, 36), .Text = "트리거 시작"}
        Me.cmdTriggerStop = New Button With {.Name = "cmdTriggerStop", .Location = New Point(716, 120), .Size = New Size(120, 36), .Text = "트리거 정지"}
        Me.Label1 = New Label With {.Name = "Label1", .Location = New Point(590, 160), .Size = New Size(370, 28), .Text = "월별 조도 표 (월별 표 모드)", .TextAlign = ContentAlignment.MiddleLeft, .Font = New Font(Me.Font, FontStyle.Bold)}
        Me.cmdCameraSeason01 = New Button With {.Name = "cmdCameraSeason01", .Location = New Point(590, 192), .Size = New Size(120, 36), .Text = "1월"}
        Me.cmdCameraSeason02 = New Button With {.Name = "cmdCameraSeason02", .Location = New Point(716, 192), .Size = New Size(120, 36), .Text = "2월"}
        Me.cmdCameraSeason03 = New Button With {.Name = "cmdCameraSeason03", .Location = New Point(842, 192), .Size = New Size(120, 36), .Text = "3월"}
        Me.cmdCameraSeason04 = New Button With {.Name = "cmdCameraSeason04", .Location = New Point(590, 232), .Size = New Size(120, 36), .Text = "4월"}
        Me.cmdCameraSeason05 = New Button With {.Name = "cmdCameraSeason05", .Location = New Point(716, 232), .Size = New Size(120, 36), .Text = "5월"}
        Me.cmdCameraSeason06 = New Button With {.Name = "cmdCameraSeason06", .Location = New Point(842, 232), .Size = New Size(120, 36), .Text = "6월"}
        Me.cmdCameraSeason07 = New Button With {.Name = "cmdCameraSeason07", .Location = New Point(590, 272), .Size = New Size(120, 36), .Text = "7월"}
        Me.cmdCameraSeason08 = New Button With {.Name = "cmdCameraSeason08", .Location = New Point(716, 272), .Size = New Size(120, 36), .Text = "8월"}
        Me.cmdCameraSeason09 = New Button With {.Name = "cmdCameraSeason09", .Location = New Point(842, 272), .Size = New Size(120, 36), .Text = "9월"}
        Me.cmdCameraSeason10 = New Button With {.Name = "cmdCameraSeason10", .Location = New Point(590, 312), .Size = New Size(120, 36), .Text = "10월"}
        Me.cmdCameraSeason11 = New Button With {.Name = "cmdCameraSeason11", .Location = New Point(716, 312), .Size = New Size(120, 36), .Text = "11월"}
        Me.cmdCameraSeason12 = New Button With {.Name = "cmdCameraSeason12", .Location = New Point(842, 312), .Size = New Size(120, 36), .Text = "12월"}
        Me.Label4 = New Label With {.Name = "Label4", .Location = New Point(590, 352), .Size = New Size(370, 28), .Text = "조도 모드 안내", .TextAlign = ContentAlignment.MiddleLeft, .Font = New Font(Me.Font, FontStyle.Bold)}
        Me.labCameraGainRaw = New Label With {.Name = "labCameraGainRaw", .Location = New Point(590, 384), .Size = New Size(370, 28), .Text = "명암 자동: 명암 최소~최대에 맞춤", .TextAlign = ContentAlignment.MiddleLeft}
        Me.labCameraExposureRaw = New Label With {.Name = "labCameraExposureRaw", .Location = New Point(590, 416), .Size = New Size(370, 28), .Text = "고정값: 위 밝기/셔터 사용", .TextAlign = ContentAlignment.MiddleLeft}
        Me.tabPlate = New TabPage With {.Name = "tabPlate", .Text = "번호판", .UseVisualStyleBackColor = True}
        Me.panPlate = New Panel With {.Name = "panPlate", .Location = New Point(8, 8), .Size = New Size(560, 26), .BackColor = Color.SteelBlue}
        Me.labPlate = New Label With {.Name = "labPlate", .Location = New Point(0, 0), .Size = New Size(560, 26), .Text = "번호판 인식", .ForeColor = Color.White, .Font = New Font(Me.Font, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Me.labPlateRange = New Label With {.Name = "labPlateRange", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "인식 범위", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboPlateRange = New ComboBox With {.Name = "cboPlateRange", .Location = New Point(126, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panPlateRange = New Panel With {.Name = "panPlateRange", .Location = New Point(8, 38), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labPlateMode = New Label With {.Name = "labPlateMode", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "인식 유형", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboPlateMode = New ComboBox With {.Name = "cboPlateMode", .Location = New Point(126, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panPlateMode = New Panel With {.Name = "panPlateMode", .Location = New Point(8, 74), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labPlateArea = New Label With {.Name = "labPlateArea", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "영역 좌/상/우/하", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboPlateAreaLeft = New ComboBox With {.Name = "cboPlateAreaLeft", .Location = New Point(126, 4), .Size = New Size(80, 22)}
        Me.cboPlateAreaTop = New ComboBox With {.Name = "cboPlateAreaTop", .Location = New Point(212, 4), .Size = New Size(80, 22)}
        Me.cboPlateAreaRight = New ComboBox With {.Name = "cboPlateAreaRight", .Location = New Point(298, 4), .Size = New Size(80, 22)}
        Me.cboPlateAreaBottom = New ComboBox With {.Name = "cboPlateAreaBottom", .Location = New Point(384, 4), .Size = New Size(80, 22)}
        Me.panPlateArea = New Panel With {.Name = "panPlateArea", .Location = New Point(8, 110), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labPlateXDeg = New Label With {.Name = "labPlateXDeg", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "X 기울기", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboPlateXDeg = New ComboBox With {.Name = "cboPlateXDeg", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.panPlateXDeg = New Panel With {.Name = "panPlateXDeg", .Location = New Point(8, 146), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labPlateYDeg = New Label With {.Name = "labPlateYDeg", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "Y 기울기", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboPlateYDeg = New ComboBox With {.Name = "cboPlateYDeg", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.panPlateYDeg = New Panel With {.Name = "panPlateYDeg", .Location = New Point(8, 182), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labPlateXRatio = New Label With {.Name = "labPlateXRatio", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "X 비율", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboPlateXRatio = New ComboBox With {.Name = "cboPlateXRatio", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.panPlateXRatio = New Panel With {.Name = "panPlateXRatio", .Location = New Point(8, 218), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labPlateYRatio = New Label With {.Name = "labPlateYRatio", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "Y 비율", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboPlateYRatio = New ComboBox With {.Name = "cboPlateYRatio", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.panPlateYRatio = New Panel With {.Name = "panPlateYRatio", .Location = New Point(8, 254), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.panPlatePass = New Panel With {.Name = "panPlatePass", .Location = New Point(8, 290), .Size = New Size(560, 26), .BackColor = Color.SteelBlue}
        Me.labPlatePass = New Label With {.Name = "labPlatePass", .Location = New Point(0, 0), .Size = New Size(560, 26), .Text = "번호판 종류별 통과", .ForeColor = Color.White, .Font = New Font(Me.Font, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Me.labPlatePass01 = New Label With {.Name = "labPlatePass01", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "택시", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.chkPlatePass0101 = New CheckBox With {.Name = "chkPlatePass0101", .Location = New Point(126, 4), .Size = New Size(60, 24), .Text = "아"}
        Me.chkPlatePass0102 = New CheckBox With {.Name = "chkPlatePass0102", .Location = New Point(192, 4), .Size = New Size(60, 24), .Text = "바"}
        Me.chkPlatePass0103 = New CheckBox With {.Name = "chkPlatePass0103", .Location = New Point(258, 4), .Size = New Size(60, 24), .Text = "사"}
        Me.chkPlatePass0104 = New CheckBox With {.Name = "chkPlatePass0104", .Location = New Point(324, 4), .Size = New Size(60, 24), .Text = "자"}
        Me.panPlatePass01 = New Panel With {.Name = "panPlatePass01", .Location = New Point(8, 320), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labPlatePass02 = New Label With {.Name = "labPlatePass02", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "영업용", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.chkPlatePass0201 = New CheckBox With {.Name = "chkPlatePass0201", .Location = New Point(126, 4), .Size = New Size(60, 24), .Text = "용달"}
        Me.chkPlatePass0202 = New CheckBox With {.Name = "chkPlatePass0202", .Location = New Point(192, 4), .Size = New Size(60, 24), .Text = "개별"}
        Me.chkPlatePass0203 = New CheckBox With {.Name = "chkPlatePass0203", .Location = New Point(258, 4), .Size = New Size(60, 24), .Text = "특수"}
        Me.chkPlatePass0204 = New CheckBox With {.Name = "chkPlatePass0204", .Location = New Point(324, 4), .Size = New Size(60, 24), .Text = "택배"}
        Me.panPlatePass02 = New Panel With {.Name = "panPlatePass02", .Location = New Point(8, 356), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labPlatePass03 = New Label With {.Name = "labPlatePass03", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "긴급", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.chkPlatePass0301 = New CheckBox With {.Name = "chkPlatePass0301", .Location = New Point(126, 4), .Size = New Size(60, 24), .Text = "998"}
        Me.chkPlatePass0302 = New CheckBox With {.Name = "chkPlatePass0302", .Location = New Point(192, 4), .Size = New Size(60, 24), .Text = "999"}
        Me.panPlatePass03 = New Panel With {.Name = "panPlatePass03", .Location = New Point(8, 392), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.tabIOB = New TabPage With {.Name = "tabIOB", .Text = "입출차 통제기", .UseVisualStyleBackColor = True}
        Me.panIOB = New Panel With {.Name = "panIOB", .Location = New Point(8, 8), .Size = New Size(560, 26), .BackColor = Color.SteelBlue}
        Me.labIOB = New Label With {.Name = "labIOB", .Location = New Point(0, 0), .Size = New Size(560, 26), .Text = "입출차 통제기", .ForeColor = Color.White, .Font = New Font(Me.Font, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Me.labIOBPort = New Label With {.Name = "labIOBPort", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "COM 포트", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboIOBPortName = New ComboBox With {.Name = "cboIOBPortName", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboIOBBaudRate = New ComboBox With {.Name = "cboIOBBaudRate", .Location = New Point(292, 4), .Size = New Size(160, 22)}
        Me.panIOBPort = New Panel With {.Name = "panIOBPort", .Location = New Point(8, 38), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labIOBLanPort = New Label With {.Name = "labIOBLanPort", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "LAN IP/포트", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboIOBLanIP = New ComboBox With {.Name = "cboIOBLanIP", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboIOBLanPort = New ComboBox With {.Name = "cboIOBLanPort", .Location = New Point(292, 4), .Size = New Size(160, 22)}
        Me.panIOBLanPort = New Panel With {.Name = "panIOBLanPort", .Location = New Point(8, 74), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labIOBOutput = New Label With {.Name = "labIOBOutput", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "출력 시간", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboIOBOutput = New ComboBox With {.Name = "cboIOBOutput", .Location = New Point(126, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.cmdIOBOutput = New Button With {.Name = "cmdIOBOutput", .Location = New Point(292, 4), .Size = New Size(70, 24), .Text = "설정"}
        Me.panIOBOutput = New Panel With {.Name = "panIOBOutput", .Location = New Point(8, 110), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.cmdIOBOpen = New Button With {.Name = "cmdIOBOpen", .Location = New Point(590, 8), .Size = New Size(120, 36), .Text = "통제기 연결"}
        Me.cmdIOBClose = New Button With {.Name = "cmdIOBClose", .Location = New Point(716, 8), .Size = New Size(120, 36), .Text = "통제기 끊기"}
        Me.cmdIOBLoop = New Button With {.Name = "cmdIOBLoop", .Location = New Point(842, 8), .Size = New Size(120, 36), .Text = "루프 검지"}
        Me.cmdIOBStrobe = New Button With {.Name = "cmdIOBStrobe", .Location = New Point(590, 48), .Size = New Size(120, 36), .Text = "스트로브"}
        Me.cmdGateUp = New Button With {.Name = "cmdGateUp", .Location = New Point(716, 48), .Size = New Size(120, 36), .Text = "차단기 열림"}
        Me.cmdGateDown = New Button With {.Name = "cmdGateDown", .Location = New Point(842, 48), .Size = New Size(120, 36), .Text = "차단기 닫힘"}
        Me.cmdGateLock = New Button With {.Name = "cmdGateLock", .Location = New Point(590, 88), .Size = New Size(120, 36), .Text = "차단기 고정"}
        Me.cmdGateUnlock = New Button With {.Name = "cmdGateUnlock", .Location = New Point(716, 88), .Size = New Size(120, 36), .Text = "고정 해제"}
        Me.tabLED1 = New TabPage With {.Name = "tabLED1", .Text = "LED전광판", .UseVisualStyleBackColor = True}
        Me.panLED = New Panel With {.Name = "panLED", .Location = New Point(8, 8), .Size = New Size(560, 26), .BackColor = Color.SteelBlue}
        Me.labLED = New Label With {.Name = "labLED", .Location = New Point(0, 0), .Size = New Size(560, 26), .Text = "LED 전광판", .ForeColor = Color.White, .Font = New Font(Me.Font, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Me.labLEDPort = New Label With {.Name = "labLEDPort", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "COM 포트", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDPortName = New ComboBox With {.Name = "cboLEDPortName", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDBaudRate = New ComboBox With {.Name = "cboLEDBaudRate", .Location = New Point(292, 4), .Size = New Size(160, 22)}
        Me.panLEDPort = New Panel With {.Name = "panLEDPort", .Location = New Point(8, 38), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDShowType = New Label With {.Name = "labLEDShowType", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "표출 효과", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDShowType = New ComboBox With {.Name = "cboLEDShowType", .Location = New Point(126, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.cboLEDShowTime = New ComboBox With {.Name = "cboLEDShowTime", .Location = New Point(292, 4), .Size = New Size(160, 22)}
        Me.labLEDShowTimeUnit1 = New Label With {.Name = "labLEDShowTimeUnit1", .Location = New Point(458, 4), .Size = New Size(60, 24), .Text = "초", .TextAlign = ContentAlignment.MiddleLeft}
        Me.panLEDShowType = New Panel With {.Name = "panLEDShowType", .Location = New Point(8, 74), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDR1 = New Label With {.Name = "labLEDR1", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "일반차량 1줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDR1Str = New ComboBox With {.Name = "cboLEDR1Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDR1Rgb = New ComboBox With {.Name = "cboLEDR1Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDR1 = New Panel With {.Name = "panLEDR1", .Location = New Point(8, 110), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDR2 = New Label With {.Name = "labLEDR2", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "일반차량 2줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDR2Str = New ComboBox With {.Name = "cboLEDR2Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDR2Rgb = New ComboBox With {.Name = "cboLEDR2Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDR2 = New Panel With {.Name = "panLEDR2", .Location = New Point(8, 146), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDF1 = New Label With {.Name = "labLEDF1", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "미인식 1줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDF1Str = New ComboBox With {.Name = "cboLEDF1Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDF1Rgb = New ComboBox With {.Name = "cboLEDF1Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDF1 = New Panel With {.Name = "panLEDF1", .Location = New Point(8, 182), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDF2 = New Label With {.Name = "labLEDF2", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "미인식 2줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDF2Str = New ComboBox With {.Name = "cboLEDF2Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDF2Rgb = New ComboBox With {.Name = "cboLEDF2Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDF2 = New Panel With {.Name = "panLEDF2", .Location = New Point(8, 218), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDM1 = New Label With {.Name = "labLEDM1", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "등록차량 1줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDM1Str = New ComboBox With {.Name = "cboLEDM1Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDM1Rgb = New ComboBox With {.Name = "cboLEDM1Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDM1 = New Panel With {.Name = "panLEDM1", .Location = New Point(8, 254), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDM2 = New Label With {.Name = "labLEDM2", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "등록차량 2줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDM2Str = New ComboBox With {.Name = "cboLEDM2Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDM2Rgb = New ComboBox With {.Name = "cboLEDM2Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDM2 = New Panel With {.Name = "panLEDM2", .Location = New Point(8, 290), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDL1 = New Label With {.Name = "labLEDL1", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "제한차량 1줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDL1Str = New ComboBox With {.Name = "cboLEDL1Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDL1Rgb = New ComboBox With {.Name = "cboLEDL1Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDL1 = New Panel With {.Name = "panLEDL1", .Location = New Point(8, 326), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDL2 = New Label With {.Name = "labLEDL2", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "제한차량 2줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDL2Str = New ComboBox With {.Name = "cboLEDL2Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDL2Rgb = New ComboBox With {.Name = "cboLEDL2Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDL2 = New Panel With {.Name = "panLEDL2", .Location = New Point(8, 362), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDU1 = New Label With {.Name = "labLEDU1", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "상단 1줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDU1Str = New ComboBox With {.Name = "cboLEDU1Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDU1Rgb = New ComboBox With {.Name = "cboLEDU1Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDU1 = New Panel With {.Name = "panLEDU1", .Location = New Point(8, 398), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDU2 = New Label With {.Name = "labLEDU2", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "상단 2줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDU2Str = New ComboBox With {.Name = "cboLEDU2Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDU2Rgb = New ComboBox With {.Name = "cboLEDU2Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDU2 = New Panel With {.Name = "panLEDU2", .Location = New Point(8, 434), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDD1 = New Label With {.Name = "labLEDD1", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "하단 1줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDD1Str = New ComboBox With {.Name = "cboLEDD1Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDD1Rgb = New ComboBox With {.Name = "cboLEDD1Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDD1 = New Panel With {.Name = "panLEDD1", .Location = New Point(8, 470), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDD2 = New Label With {.Name = "labLEDD2", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "하단 2줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDD2Str = New ComboBox With {.Name = "cboLEDD2Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDD2Rgb = New ComboBox With {.Name = "cboLEDD2Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDD2 = New Panel With {.Name = "panLEDD2", .Location = New Point(8, 506), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.cmdLEDOpen = New Button With {.Name = "cmdLEDOpen", .Location = New Point(590, 8), .Size = New Size(120, 36), .Text = "전광판 연결"}
        Me.cmdLEDClose = New Button With {.Name = "cmdLEDClose", .Location = New Point(716, 8), .Size = New Size(120, 36), .Text = "전광판 끊기"}
        Me.cmdLEDOn = New Button With {.Name = "cmdLEDOn", .Location = New Point(842, 8), .Size = New Size(120, 36), .Text = "전원 켜기"}
        Me.cmdLEDOff = New Button With {.Name = "cmdLEDOff", .Location = New Point(590, 48), .Size = New Size(120, 36), .Text = "전원 끄기"}
        Me.cmdLEDShow = New Button With {.Name = "cmdLEDShow", .Location = New Point(716, 48), .Size = New Size(120, 36), .Text = "문구 출력"}
        Me.tabLED2 = New TabPage With {.Name = "tabLED2", .Text = "입출차안내", .UseVisualStyleBackColor = True}
        Me.panLEDN = New Panel With {.Name = "panLEDN", .Location = New Point(8, 8), .Size = New Size(560, 26), .BackColor = Color.SteelBlue}
        Me.labLEDN = New Label With {.Name = "labLEDN", .Location = New Point(0, 0), .Size = New Size(560, 26), .Text = "출구 안내", .ForeColor = Color.White, .Font = New Font(Me.Font, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Me.labLEDN1 = New Label With {.Name = "labLEDN1", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "1줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDN1Str = New ComboBox With {.Name = "cboLEDN1Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDN1Rgb = New ComboBox With {.Name = "cboLEDN1Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDN1 = New Panel With {.Name = "panLEDN1", .Location = New Point(8, 38), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDN2 = New Label With {.Name = "labLEDN2", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "2줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDN2Str = New ComboBox With {.Name = "cboLEDN2Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDN2Rgb = New ComboBox With {.Name = "cboLEDN2Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDN2 = New Panel With {.Name = "panLEDN2", .Location = New Point(8, 74), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDN3 = New Label With {.Name = "labLEDN3", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "3줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDN3Str = New ComboBox With {.Name = "cboLEDN3Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDN3Rgb = New ComboBox With {.Name = "cboLEDN3Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDN3 = New Panel With {.Name = "panLEDN3", .Location = New Point(8, 110), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDN4 = New Label With {.Name = "labLEDN4", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "4줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDN4Str = New ComboBox With {.Name = "cboLEDN4Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDN4Rgb = New ComboBox With {.Name = "cboLEDN4Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDN4 = New Panel With {.Name = "panLEDN4", .Location = New Point(8, 146), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.panLEDS = New Panel With {.Name = "panLEDS", .Location = New Point(8, 182), .Size = New Size(560, 26), .BackColor = Color.SteelBlue}
        Me.labLEDS = New Label With {.Name = "labLEDS", .Location = New Point(0, 0), .Size = New Size(560, 26), .Text = "기타 안내", .ForeColor = Color.White, .Font = New Font(Me.Font, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Me.labLEDS1 = New Label With {.Name = "labLEDS1", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "1줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDS1Str = New ComboBox With {.Name = "cboLEDS1Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDS1Rgb = New ComboBox With {.Name = "cboLEDS1Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDS1 = New Panel With {.Name = "panLEDS1", .Location = New Point(8, 212), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDS2 = New Label With {.Name = "labLEDS2", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "2줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDS2Str = New ComboBox With {.Name = "cboLEDS2Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDS2Rgb = New ComboBox With {.Name = "cboLEDS2Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDS2 = New Panel With {.Name = "panLEDS2", .Location = New Point(8, 248), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDS3 = New Label With {.Name = "labLEDS3", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "3줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDS3Str = New ComboBox With {.Name = "cboLEDS3Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDS3Rgb = New ComboBox With {.Name = "cboLEDS3Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDS3 = New Panel With {.Name = "panLEDS3", .Location = New Point(8, 284), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDS4 = New Label With {.Name = "labLEDS4", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "4줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDS4Str = New ComboBox With {.Name = "cboLEDS4Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDS4Rgb = New ComboBox With {.Name = "cboLEDS4Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDS4 = New Panel With {.Name = "panLEDS4", .Location = New Point(8, 320), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.panLEDA = New Panel With {.Name = "panLEDA", .Location = New Point(8, 356), .Size = New Size(560, 26), .BackColor = Color.SteelBlue}
        Me.labLEDA = New Label With {.Name = "labLEDA", .Location = New Point(0, 0), .Size = New Size(560, 26), .Text = "입구 안내", .ForeColor = Color.White, .Font = New Font(Me.Font, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Me.labLEDA1 = New Label With {.Name = "labLEDA1", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "1줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDA1Str = New ComboBox With {.Name = "cboLEDA1Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDA1Rgb = New ComboBox With {.Name = "cboLEDA1Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDA1 = New Panel With {.Name = "panLEDA1", .Location = New Point(8, 386), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDA2 = New Label With {.Name = "labLEDA2", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "2줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDA2Str = New ComboBox With {.Name = "cboLEDA2Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDA2Rgb = New ComboBox With {.Name = "cboLEDA2Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDA2 = New Panel With {.Name = "panLEDA2", .Location = New Point(8, 422), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDA3 = New Label With {.Name = "labLEDA3", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "3줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDA3Str = New ComboBox With {.Name = "cboLEDA3Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDA3Rgb = New ComboBox With {.Name = "cboLEDA3Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDA3 = New Panel With {.Name = "panLEDA3", .Location = New Point(8, 458), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.labLEDA4 = New Label With {.Name = "labLEDA4", .Location = New Point(0, 0), .Size = New Size(120, 28), .Text = "4줄", .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.LightSteelBlue}
        Me.cboLEDA4Str = New ComboBox With {.Name = "cboLEDA4Str", .Location = New Point(126, 4), .Size = New Size(160, 22)}
        Me.cboLEDA4Rgb = New ComboBox With {.Name = "cboLEDA4Rgb", .Location = New Point(292, 4), .Size = New Size(160, 22), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.panLEDA4 = New Panel With {.Name = "panLEDA4", .Location = New Point(8, 494), .Size = New Size(560, 32), .BackColor = Color.WhiteSmoke}
        Me.panDB.Controls.AddRange(New Control() {Me.labDB})
        Me.panDBType.Controls.AddRange(New Control() {Me.labDBType, Me.cboDBType})
        Me.panDBIPv4.Controls.AddRange(New Control() {Me.labDBIPv4, Me.cboDBIPv4})
        Me.panDBPort.Controls.AddRange(New Control() {Me.labDBPort, Me.cboDBPort})
        Me.panDBName.Controls.AddRange(New Control() {Me.labDBName, Me.cboDBName})
        Me.panDBUser.Controls.AddRange(New Control() {Me.labDBUser, Me.cboDBUser})
        Me.panDBPass.Controls.AddRange(New Control() {Me.labDBPass, Me.txtDBPass})
        Me.panImg.Controls.AddRange(New Control() {Me.labImg})
        Me.panImgFold.Controls.AddRange(New Control() {Me.labImgFold, Me.cboImgFold, Me.cmdImgFold})
        Me.panLog.Controls.AddRange(New Control() {Me.labLog})
        Me.panLogFold.Controls.AddRange(New Control() {Me.labLogFold, Me.cboLogFold, Me.cmdLogFold})
        Me.panAppPass.Controls.AddRange(New Control() {Me.labAppPass, Me.txtAppPass})
        Me.tabSystem.Controls.AddRange(New Control() {Me.panDB, Me.panDBType, Me.panDBIPv4, Me.panDBPort, Me.panDBName, Me.panDBUser, Me.panDBPass, Me.panImg, Me.panImgFold, Me.panLog, Me.panLogFold, Me.panAppPass, Me.Panel1, Me.cmdDBOpen, Me.cmdDBClose, Me.cmdDBStatus, Me.chkUncar, Me.cmdInstalling, Me.cmdReInstalling})
        Me.panLanport1.Controls.AddRange(New Control() {Me.labLanport1})
        Me.panLanPortIP1.Controls.AddRange(New Control() {Me.labLanPortIP1, Me.cboLanPortIP1})
        Me.panLanPortNo1.Controls.AddRange(New Control() {Me.labLanPortNo1, Me.cboLanPortNo1})
        Me.panLanport2.Controls.AddRange(New Control() {Me.labLanport2})
        Me.panLanPortIP2.Controls.AddRange(New Control() {Me.labLanPortIP2, Me.cboLanPortIP2})
        Me.panLanPortNo2.Controls.AddRange(New Control() {Me.labLanPortNo2, Me.cboLanPortNo2})
        Me.tabHost.Controls.AddRange(New Control() {Me.panLanport1, Me.panLanPortIP1, Me.panLanPortNo1, Me.panLanport2, Me.panLanPortIP2, Me.panLanPortNo2, Me.cmdLanOpen1, Me.cmdLanClose1, Me.cmdLanStatus1, Me.cmdLanOpen2, Me.cmdLanClose2, Me.cmdLanStatus2, Me.Label2})
        Me.panTerminal.Controls.AddRange(New Control() {Me.labTerminal})
        Me.panGate.Controls.AddRange(New Control() {Me.labGate})
        Me.panLocationCode.Controls.AddRange(New Control() {Me.labLocationCode, Me.cboLocationCode, Me.cboLocationName})
        Me.panTerminalCode.Controls.AddRange(New Control() {Me.labTerminalCode, Me.cboTerminalCode, Me.cboTerminalName})
        Me.panLookCode.Controls.AddRange(New Control() {Me.labLookCode, Me.cboLookCode, Me.cboLookName})
        Me.panGateCode.Controls.AddRange(New Control() {Me.labGateCode, Me.cboGateCode, Me.cboGateName})
        Me.panGateType.Controls.AddRange(New Control() {Me.labGateType, Me.cboGateType})
        Me.panGateMode.Controls.AddRange(New Control() {Me.labGateMode, Me.cboGateMode})
        Me.panGateOpen.Controls.AddRange(New Control() {Me.labGateOpen, Me.cboGateOpen})
        Me.panGateDown.Controls.AddRange(New Control() {Me.labGateDown, Me.cboGateDown})
        Me.panGateOption1.Controls.AddRange(New Control() {Me.labRestrictPass, Me.chkRestrictPass1, Me.chkRestrictPass2, Me.labRestrictTime})
        Me.panGateOption2.Controls.AddRange(New Control() {Me.chkRestrictTime1, Me.labRestrictSTime1, Me.dtpRestrictSTime1, Me.labRestrictETime1, Me.dtpRestrictETime1, Me.chkRestrictTime2, Me.labRestrictSTime2, Me.dtpRestrictSTime2, Me.labRestrictETime2, Me.dtpRestrictETime2})
        Me.panGateOption3.Controls.AddRange(New Control() {Me.chkAutoPassFailed, Me.chkAutoPassRetail, Me.chkAutoPassTime1, Me.labAutoPassSTime1, Me.dtpAutoPassSTime1, Me.labAutoPassETime1, Me.dtpAutoPassETime1, Me.chkAutoPassTime2, Me.labAutoPassSTime2, Me.dtpAutoPassSTime2, Me.labAutoPassETime2, Me.dtpAutoPassETime2})
        Me.tabTerminal.Controls.AddRange(New Control() {Me.panTerminal, Me.panGate, Me.panLocationCode, Me.panTerminalCode, Me.panLookCode, Me.panGateCode, Me.panGateType, Me.panGateMode, Me.panGateOpen, Me.panGateDown, Me.panGateOption1, Me.panGateOption2, Me.panGateOption3})
        Me.panCamera.Controls.AddRange(New Control() {Me.labCamera})
        Me.panCameraCode.Controls.AddRange(New Control() {Me.labCameraCode, Me.cboCameraCode})
        Me.panCameraGainMode.Controls.AddRange(New Control() {Me.labCameraGainMode, Me.radCameraGainMode1, Me.radCameraGainMode2, Me.radCameraGainMode3})
        Me.panCameraGain.Controls.AddRange(New Control() {Me.labCameraGain, Me.cboCameraGain, Me.labCameraGainUnit})
        Me.Panel2.Controls.AddRange(New Control() {Me.labCameraExposure, Me.cboCameraShutter, Me.labCameraShutterUnit})
        Me.panCameraLumaMin.Controls.AddRange(New Control() {Me.labCameraLumaMin, Me.cboCameraLumaMin, Me.labCameraLumaMinUnit})
        Me.panCameraLumaMax.Controls.AddRange(New Control() {Me.labCameraLumaMax, Me.cboCameraLumaMax, Me.labCameraLumaMaxUnit})
        Me.panAgingTime.Controls.AddRange(New Control() {Me.labAgingTime, Me.cboAgingTime, Me.labAgingTimeUnit, Me.cmdAgingStart, Me.cmdAgingStop})
        Me.tabCamera.Controls.AddRange(New Control() {Me.panCamera, Me.panCameraCode, Me.panCameraGainMode, Me.panCameraGain, Me.Panel2, Me.panCameraLumaMin, Me.panCameraLumaMax, Me.panAgingTime, Me.Label3, Me.cmdCameraFind, Me.cmdCameraInfo, Me.cmdCameraOpen, Me.cmdCameraClose, Me.cmdLiveStart, Me.cmdLiveStop, Me.cmdTriggerStart, Me.cmdTriggerStop, Me.Label1, Me.cmdCameraSeason01, Me.cmdCameraSeason02, Me.cmdCameraSeason03, Me.cmdCameraSeason04, Me.cmdCameraSeason05, Me.cmdCameraSeason06, Me.cmdCameraSeason07, Me.cmdCameraSeason08, Me.cmdCameraSeason09, Me.cmdCameraSeason10, Me.cmdCameraSeason11, Me.cmdCameraSeason12, Me.Label4, Me.labCameraGainRaw, Me.labCameraExposureRaw})
        Me.panPlate.Controls.AddRange(New Control() {Me.labPlate})
        Me.panPlateRange.Controls.AddRange(New Control() {Me.labPlateRange, Me.cboPlateRange})
        Me.panPlateMode.Controls.AddRange(New Control() {Me.labPlateMode, Me.cboPlateMode})
        Me.panPlateArea.Controls.AddRange(New Control() {Me.labPlateArea, Me.cboPlateAreaLeft, Me.cboPlateAreaTop, Me.cboPlateAreaRight, Me.cboPlateAreaBottom})
        Me.panPlateXDeg.Controls.AddRange(New Control() {Me.labPlateXDeg, Me.cboPlateXDeg})
        Me.panPlateYDeg.Controls.AddRange(New Control() {Me.labPlateYDeg, Me.cboPlateYDeg})
        Me.panPlateXRatio.Controls.AddRange(New Control() {Me.labPlateXRatio, Me.cboPlateXRatio})
        Me.panPlateYRatio.Controls.AddRange(New Control() {Me.labPlateYRatio, Me.cboPlateYRatio})
        Me.panPlatePass.Controls.AddRange(New Control() {Me.labPlatePass})
        Me.panPlatePass01.Controls.AddRange(New Control() {Me.labPlatePass01, Me.chkPlatePass0101, Me.chkPlatePass0102, Me.chkPlatePass0103, Me.chkPlatePass0104})
        Me.panPlatePass02.Controls.AddRange(New Control() {Me.labPlatePass02, Me.chkPlatePass0201, Me.chkPlatePass0202, Me.chkPlatePass0203, Me.chkPlatePass0204})
        Me.panPlatePass03.Controls.AddRange(New Control() {Me.labPlatePass03, Me.chkPlatePass0301, Me.chkPlatePass0302})
        Me.tabPlate.Controls.AddRange(New Control() {Me.panPlate, Me.panPlateRange, Me.panPlateMode, Me.panPlateArea, Me.panPlateXDeg, Me.panPlateYDeg, Me.panPlateXRatio, Me.panPlateYRatio, Me.panPlatePass, Me.panPlatePass01, Me.panPlatePass02, Me.panPlatePass03})
        Me.panIOB.Controls.AddRange(New Control() {Me.labIOB})
        Me.panIOBPort.Controls.AddRange(New Control() {Me.labIOBPort, Me.cboIOBPortName, Me.cboIOBBaudRate})
        Me.panIOBLanPort.Controls.AddRange(New Control() {Me.labIOBLanPort, Me.cboIOBLanIP, Me.cboIOBLanPort})
        Me.panIOBOutput.Controls.AddRange(New Control() {Me.labIOBOutput, Me.cboIOBOutput, Me.cmdIOBOutput})
        Me.tabIOB.Controls.AddRange(New Control() {Me.panIOB, Me.panIOBPort, Me.panIOBLanPort, Me.panIOBOutput, Me.cmdIOBOpen, Me.cmdIOBClose, Me.cmdIOBLoop, Me.cmdIOBStrobe, Me.cmdGateUp, Me.cmdGateDown, Me.cmdGateLock, Me.cmdGateUnlock})
        Me.panLED.Controls.AddRange(New Control() {Me.labLED})
        Me.panLEDPort.Controls.AddRange(New Control() {Me.labLEDPort, Me.cboLEDPortName, Me.cboLEDBaudRate})
        Me.panLEDShowType.Controls.AddRange(New Control() {Me.labLEDShowType, Me.cboLEDShowType, Me.cboLEDShowTime, Me.labLEDShowTimeUnit1})
        Me.panLEDR1.Controls.AddRange(New Control() {Me.labLEDR1, Me.cboLEDR1Str, Me.cboLEDR1Rgb})
        Me.panLEDR2.Controls.AddRange(New Control() {Me.labLEDR2, Me.cboLEDR2Str, Me.cboLEDR2Rgb})
        Me.panLEDF1.Controls.AddRange(New Control() {Me.labLEDF1, Me.cboLEDF1Str, Me.cboLEDF1Rgb})
        Me.panLEDF2.Controls.AddRange(New Control() {Me.labLEDF2, Me.cboLEDF2Str, Me.cboLEDF2Rgb})
        Me.panLEDM1.Controls.AddRange(New Control() {Me.labLEDM1, Me.cboLEDM1Str, Me.cboLEDM1Rgb})
        Me.panLEDM2.Controls.AddRange(New Control() {Me.labLEDM2, Me.cboLEDM2Str, Me.cboLEDM2Rgb})
        Me.panLEDL1.Controls.AddRange(New Control() {Me.labLEDL1, Me.cboLEDL1Str, Me.cboLEDL1Rgb})
        Me.panLEDL2.Controls.AddRange(New Control() {Me.labLEDL2, Me.cboLEDL2Str, Me.cboLEDL2Rgb})
        Me.panLEDU1.Controls.AddRange(New Control() {Me.labLEDU1, Me.cboLEDU1Str, Me.cboLEDU1Rgb})
        Me.panLEDU2.Controls.AddRange(New Control() {Me.labLEDU2, Me.cboLEDU2Str, Me.cboLEDU2Rgb})
        Me.panLEDD1.Controls.AddRange(New Control() {Me.labLEDD1, Me.cboLEDD1Str, Me.cboLEDD1Rgb})
        Me.panLEDD2.Controls.AddRange(New Control() {Me.labLEDD2, Me.cboLEDD2Str, Me.cboLEDD2Rgb})
        Me.tabLED1.Controls.AddRange(New Control() {Me.panLED, Me.panLEDPort, Me.panLEDShowType, Me.panLEDR1, Me.panLEDR2, Me.panLEDF1, Me.panLEDF2, Me.panLEDM1, Me.panLEDM2, Me.panLEDL1, Me.panLEDL2, Me.panLEDU1, Me.panLEDU2, Me.panLEDD1, Me.panLEDD2, Me.cmdLEDOpen, Me.cmdLEDClose, Me.cmdLEDOn, Me.cmdLEDOff, Me.cmdLEDShow})
        Me.panLEDN.Controls.AddRange(New Control() {Me.labLEDN})
        Me.panLEDN1.Controls.AddRange(New Control() {Me.labLEDN1, Me.cboLEDN1Str, Me.cboLEDN1Rgb})
        Me.panLEDN2.Controls.AddRange(New Control() {Me.labLEDN2, Me.cboLEDN2Str, Me.cboLEDN2Rgb})
        Me.panLEDN3.Controls.AddRange(New Control() {Me.labLEDN3, Me.cboLEDN3Str, Me.cboLEDN3Rgb})
        Me.panLEDN4.Controls.AddRange(New Control() {Me.labLEDN4, Me.cboLEDN4Str, Me.cboLEDN4Rgb})
        Me.panLEDS.Controls.AddRange(New Control() {Me.labLEDS})
        Me.panLEDS1.Controls.AddRange(New Control() {Me.labLEDS1, Me.cboLEDS1Str, Me.cboLEDS1Rgb})
        Me.panLEDS2.Controls.AddRange(New Control() {Me.labLEDS2, Me.cboLEDS2Str, Me.cboLEDS2Rgb})
        Me.panLEDS3.Controls.AddRange(New Control() {Me.labLEDS3, Me.cboLEDS3Str, Me.cboLEDS3Rgb})
        Me.panLEDS4.Controls.AddRange(New Control() {Me.labLEDS4, Me.cboLEDS4Str, Me.cboLEDS4Rgb})
        Me.panLEDA.Controls.AddRange(New Control() {Me.labLEDA})
        Me.panLEDA1.Controls.AddRange(New Control() {Me.labLEDA1, Me.cboLEDA1Str, Me.cboLEDA1Rgb})
        Me.panLEDA2.Controls.AddRange(New Control() {Me.labLEDA2, Me.cboLEDA2Str, Me.cboLEDA2Rgb})
        Me.panLEDA3.Controls.AddRange(New Control() {Me.labLEDA3, Me.cboLEDA3Str, Me.cboLEDA3Rgb})
        Me.panLEDA4.Controls.AddRange(New Control() {Me.labLEDA4, Me.cboLEDA4Str, Me.cboLEDA4Rgb})
        Me.tabLED2.Controls.AddRange(New Control() {Me.panLEDN, Me.panLEDN1, Me.panLEDN2, Me.panLEDN3, Me.panLEDN4, Me.panLEDS, Me.panLEDS1, Me.panLEDS2, Me.panLEDS3, Me.panLEDS4, Me.panLEDA, Me.panLEDA1, Me.panLEDA2, Me.panLEDA3, Me.panLEDA4})
        Me.tabMenu.TabPages.AddRange(New TabPage() {Me.tabSystem, Me.tabHost, Me.tabTerminal, Me.tabCamera, Me.tabPlate, Me.tabIOB, Me.tabLED1, Me.tabLED2})
        Me.Controls.AddRange(New Control() {Me.tabMenu, Me.cmdAbout, Me.cmdLoad, Me.cmdSave, Me.cmdClose})
        Me.Name = "frmSystem_Settings"
        Me.Text = "환경설정"
        Me.ClientSize = New Size(1012, 700)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.ResumeLayout(False)
    End Sub
End Class
