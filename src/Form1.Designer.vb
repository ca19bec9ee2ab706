<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuFileSend = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuPort = New System.Windows.Forms.MenuItem
        Me.mnuPortNum = New System.Windows.Forms.MenuItem
        Me.mnuUSBNum = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuSetRDSParam = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnuTA1 = New System.Windows.Forms.MenuItem
        Me.mnuTA0 = New System.Windows.Forms.MenuItem
        Me.mnuTransparency = New System.Windows.Forms.MenuItem
        Me.mnuTransparent = New System.Windows.Forms.MenuItem
        Me.mnuSolid = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuShowHelp = New System.Windows.Forms.MenuItem
        Me.mnuoddel = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TimerTime = New System.Windows.Forms.Timer(Me.components)
        Me.TimerPS = New System.Windows.Forms.Timer(Me.components)
        Me.TimerRT = New System.Windows.Forms.Timer(Me.components)
        Me.TimerRTPS = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTAmax = New System.Windows.Forms.Timer(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.noteProcess = New System.Diagnostics.Process
        Me.btnSEND = New System.Windows.Forms.ToolBarButton
        Me.btnPrint = New System.Windows.Forms.ToolBarButton
        Me.btnHELP = New System.Windows.Forms.ToolBarButton
        Me.stbRDS = New System.Windows.Forms.StatusBarPanel
        Me.stbTIME = New System.Windows.Forms.StatusBarPanel
        Me.stbMelrodex = New System.Windows.Forms.StatusBarPanel
        Me.toolBar = New System.Windows.Forms.ToolBar
        Me.stbBar = New System.Windows.Forms.StatusBar
        Me.lblRDSPara = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPICode = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPTY = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtMS = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDI = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtTP = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPscode = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtPS2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTrafficPS = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtWeatherPS = New System.Windows.Forms.TextBox
        Me.chkPSAlternate = New System.Windows.Forms.CheckBox
        Me.PicturePS = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtAF1 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtAF2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtAF3 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtAF4 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtAF5 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtAF6 = New System.Windows.Forms.TextBox
        Me.txtAF7 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtActualPS = New System.Windows.Forms.TextBox
        Me.btnNormal = New System.Windows.Forms.Button
        Me.btnRTPS = New System.Windows.Forms.Button
        Me.btnWeather = New System.Windows.Forms.Button
        Me.PictureRTintoPS = New System.Windows.Forms.PictureBox
        Me.TA1 = New System.Windows.Forms.Button
        Me.txtTA1 = New System.Windows.Forms.TextBox
        Me.PictureSTOP = New System.Windows.Forms.PictureBox
        Me.TA0 = New System.Windows.Forms.Button
        Me.txtTA0 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtActualRT = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtInstantRT = New System.Windows.Forms.TextBox
        Me.btnInstantRT = New System.Windows.Forms.Button
        Me.btnStopInstantRT = New System.Windows.Forms.Button
        Me.PictureInstantText = New System.Windows.Forms.PictureBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBoxBankRT = New System.Windows.Forms.TextBox
        Me.btnOpenBank = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.cmdSendEnc = New System.Windows.Forms.Button
        Me.ComdRT = New System.Windows.Forms.Button
        Me.cmdTestTime = New System.Windows.Forms.Button
        Me.cmdPrintPreview = New System.Windows.Forms.Button
        Me.cmdParaPrint = New System.Windows.Forms.Button
        Me.cmdParaExport = New System.Windows.Forms.Button
        Me.LinkMelrodex = New System.Windows.Forms.LinkLabel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuPort, Me.mnuTransparency, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileSend, Me.MenuItem1, Me.mnuExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuFileSend
        '
        Me.mnuFileSend.Text = "&Send"
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Text = "E&xit"
        '
        'mnuPort
        '
        Me.mnuPort.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPortNum, Me.mnuUSBNum, Me.MenuItem2, Me.mnuSetRDSParam, Me.MenuItem3, Me.MenuItem6})
        Me.mnuPort.Text = "&Port"
        '
        'mnuPortNum
        '
        Me.mnuPortNum.Text = "Port &number..."
        '
        'mnuUSBNum
        '
        Me.mnuUSBNum.Text = "&USB port..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "-"
        '
        'mnuSetRDSParam
        '
        Me.mnuSetRDSParam.Text = "Set &RDS parameters"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "-"
        '
        'MenuItem6
        '
        Me.MenuItem6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTA1, Me.mnuTA0})
        Me.MenuItem6.Text = "&Traffic"
        '
        'mnuTA1
        '
        Me.mnuTA1.Text = "TA&1 - traffic on"
        '
        'mnuTA0
        '
        Me.mnuTA0.Text = "TA&0 - traffic end"
        '
        'mnuTransparency
        '
        Me.mnuTransparency.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTransparent, Me.mnuSolid})
        Me.mnuTransparency.Text = "&Transparency"
        '
        'mnuTransparent
        '
        Me.mnuTransparent.Text = "&Transparent"
        '
        'mnuSolid
        '
        Me.mnuSolid.Text = "&Solid"
        '
        'mnuHelp
        '
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShowHelp, Me.mnuoddel, Me.mnuAbout})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuShowHelp
        '
        Me.mnuShowHelp.Text = "Show &help"
        '
        'mnuoddel
        '
        Me.mnuoddel.Text = "-"
        '
        'mnuAbout
        '
        Me.mnuAbout.Text = "&About"
        '
        'TimerTime
        '
        Me.TimerTime.Enabled = True
        Me.TimerTime.Interval = 1000
        '
        'TimerPS
        '
        Me.TimerPS.Enabled = True
        Me.TimerPS.Interval = 5000
        '
        'TimerRT
        '
        Me.TimerRT.Enabled = True
        Me.TimerRT.Interval = 10000
        '
        'TimerRTPS
        '
        Me.TimerRTPS.Interval = 3000
        '
        'TimerTAmax
        '
        Me.TimerTAmax.Interval = 300000
        '
        'HelpProvider1
        '
        '
        'OpenFileDialog1
        '
        '
        'SaveFileDialog1
        '
        '
        'PrintDocument1
        '
        '
        'noteProcess
        '
        Me.noteProcess.StartInfo.FileName = "notepad.exe"
        '
        'btnSEND
        '
        Me.btnSEND.Name = "btnSEND"
        Me.btnSEND.Text = "Send"
        Me.btnSEND.ToolTipText = "Send all RDS data to the encoder"
        Me.btnSEND.Visible = False
        '
        'btnPrint
        '
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Text = "Print"
        Me.btnPrint.ToolTipText = "Print preview of the parameters"
        '
        'btnHELP
        '
        Me.btnHELP.Name = "btnHELP"
        Me.btnHELP.Text = "Help"
        Me.btnHELP.ToolTipText = "Help"
        '
        'stbRDS
        '
        Me.stbRDS.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.stbRDS.Name = "stbRDS"
        Me.stbRDS.Text = "RDS Data Status - IDDLE"
        '
        'stbTIME
        '
        Me.stbTIME.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.stbTIME.Name = "stbTIME"
        '
        'stbMelrodex
        '
        Me.stbMelrodex.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.stbMelrodex.Name = "stbMelrodex"
        Me.stbMelrodex.Text = "EC 2005 RDS Encoder"
        '
        'toolBar
        '
        Me.toolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnSEND, Me.btnPrint, Me.btnHELP})
        Me.toolBar.ButtonSize = New System.Drawing.Size(60, 24)
        Me.toolBar.ImageList = Me.ImageList1
        Me.toolBar.Name = "toolBar"
        Me.toolBar.ShowToolTips = True
        Me.toolBar.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'stbBar
        '
        Me.stbBar.Name = "stbBar"
        Me.stbBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.stbRDS, Me.stbTIME, Me.stbMelrodex})
        Me.stbBar.ShowPanels = True
        '
        'lblRDSPara
        '
        Me.lblRDSPara.Location = New System.Drawing.Point(10, 45)
        Me.lblRDSPara.Name = "lblRDSPara"
        Me.lblRDSPara.Size = New System.Drawing.Size(350, 16)
        Me.lblRDSPara.Text = "RDS parameters (Port > Set RDS parameters to change them)"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.Text = "PI code"
        '
        'txtPICode
        '
        Me.txtPICode.Location = New System.Drawing.Point(90, 75)
        Me.txtPICode.MaxLength = 4
        Me.txtPICode.Name = "txtPICode"
        Me.txtPICode.ReadOnly = True
        Me.txtPICode.Size = New System.Drawing.Size(50, 20)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.Text = "PTY"
        '
        'txtPTY
        '
        Me.txtPTY.Location = New System.Drawing.Point(90, 100)
        Me.txtPTY.MaxLength = 2
        Me.txtPTY.Name = "txtPTY"
        Me.txtPTY.ReadOnly = True
        Me.txtPTY.Size = New System.Drawing.Size(30, 20)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.Text = "MS"
        '
        'txtMS
        '
        Me.txtMS.Location = New System.Drawing.Point(90, 125)
        Me.txtMS.MaxLength = 1
        Me.txtMS.Name = "txtMS"
        Me.txtMS.Size = New System.Drawing.Size(30, 20)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 153)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 16)
        Me.Label7.Text = "DI"
        '
        'txtDI
        '
        Me.txtDI.Location = New System.Drawing.Point(90, 150)
        Me.txtDI.MaxLength = 1
        Me.txtDI.Name = "txtDI"
        Me.txtDI.Size = New System.Drawing.Size(30, 20)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 178)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 16)
        Me.Label8.Text = "TP"
        '
        'txtTP
        '
        Me.txtTP.Location = New System.Drawing.Point(90, 175)
        Me.txtTP.MaxLength = 1
        Me.txtTP.Name = "txtTP"
        Me.txtTP.ReadOnly = True
        Me.txtTP.Size = New System.Drawing.Size(30, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 203)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.Text = "PS"
        '
        'txtPscode
        '
        Me.txtPscode.Location = New System.Drawing.Point(90, 200)
        Me.txtPscode.MaxLength = 8
        Me.txtPscode.Name = "txtPscode"
        Me.txtPscode.ReadOnly = True
        Me.txtPscode.Size = New System.Drawing.Size(80, 20)
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(10, 228)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 16)
        Me.Label14.Text = "PS2"
        '
        'txtPS2
        '
        Me.txtPS2.Location = New System.Drawing.Point(90, 225)
        Me.txtPS2.MaxLength = 8
        Me.txtPS2.Name = "txtPS2"
        Me.txtPS2.ReadOnly = True
        Me.txtPS2.Size = New System.Drawing.Size(80, 20)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 253)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.Text = "Traffic PS"
        '
        'txtTrafficPS
        '
        Me.txtTrafficPS.Location = New System.Drawing.Point(90, 250)
        Me.txtTrafficPS.MaxLength = 8
        Me.txtTrafficPS.Name = "txtTrafficPS"
        Me.txtTrafficPS.ReadOnly = True
        Me.txtTrafficPS.Size = New System.Drawing.Size(80, 20)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 278)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.Text = "Weather PS"
        '
        'txtWeatherPS
        '
        Me.txtWeatherPS.Location = New System.Drawing.Point(90, 275)
        Me.txtWeatherPS.MaxLength = 8
        Me.txtWeatherPS.Name = "txtWeatherPS"
        Me.txtWeatherPS.ReadOnly = True
        Me.txtWeatherPS.Size = New System.Drawing.Size(80, 20)
        '
        'chkPSAlternate
        '
        Me.chkPSAlternate.Enabled = False
        Me.chkPSAlternate.Location = New System.Drawing.Point(10, 302)
        Me.chkPSAlternate.Name = "chkPSAlternate"
        Me.chkPSAlternate.Size = New System.Drawing.Size(170, 20)
        Me.chkPSAlternate.Text = "PS1/PS2 alternating"
        '
        'PicturePS
        '
        Me.PicturePS.Location = New System.Drawing.Point(185, 302)
        Me.PicturePS.Name = "PicturePS"
        Me.PicturePS.Size = New System.Drawing.Size(20, 20)
        Me.PicturePS.Visible = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(190, 78)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 16)
        Me.Label9.Text = "AF1"
        '
        'txtAF1
        '
        Me.txtAF1.Location = New System.Drawing.Point(245, 75)
        Me.txtAF1.MaxLength = 5
        Me.txtAF1.Name = "txtAF1"
        Me.txtAF1.ReadOnly = True
        Me.txtAF1.Size = New System.Drawing.Size(50, 20)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(190, 103)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 16)
        Me.Label10.Text = "AF2"
        '
        'txtAF2
        '
        Me.txtAF2.Location = New System.Drawing.Point(245, 100)
        Me.txtAF2.MaxLength = 5
        Me.txtAF2.Name = "txtAF2"
        Me.txtAF2.ReadOnly = True
        Me.txtAF2.Size = New System.Drawing.Size(50, 20)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(190, 128)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 16)
        Me.Label11.Text = "AF3"
        '
        'txtAF3
        '
        Me.txtAF3.Location = New System.Drawing.Point(245, 125)
        Me.txtAF3.MaxLength = 5
        Me.txtAF3.Name = "txtAF3"
        Me.txtAF3.ReadOnly = True
        Me.txtAF3.Size = New System.Drawing.Size(50, 20)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(190, 153)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 16)
        Me.Label12.Text = "AF4"
        '
        'txtAF4
        '
        Me.txtAF4.Location = New System.Drawing.Point(245, 150)
        Me.txtAF4.MaxLength = 5
        Me.txtAF4.Name = "txtAF4"
        Me.txtAF4.ReadOnly = True
        Me.txtAF4.Size = New System.Drawing.Size(50, 20)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(190, 178)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 16)
        Me.Label13.Text = "AF5"
        '
        'txtAF5
        '
        Me.txtAF5.Location = New System.Drawing.Point(245, 175)
        Me.txtAF5.MaxLength = 5
        Me.txtAF5.Name = "txtAF5"
        Me.txtAF5.ReadOnly = True
        Me.txtAF5.Size = New System.Drawing.Size(50, 20)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(190, 203)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(55, 16)
        Me.Label20.Text = "AF6, AF7"
        '
        'txtAF6
        '
        Me.txtAF6.Location = New System.Drawing.Point(245, 200)
        Me.txtAF6.MaxLength = 5
        Me.txtAF6.Name = "txtAF6"
        Me.txtAF6.ReadOnly = True
        Me.txtAF6.Size = New System.Drawing.Size(50, 20)
        '
        'txtAF7
        '
        Me.txtAF7.Location = New System.Drawing.Point(300, 200)
        Me.txtAF7.MaxLength = 5
        Me.txtAF7.Name = "txtAF7"
        Me.txtAF7.ReadOnly = True
        Me.txtAF7.Size = New System.Drawing.Size(50, 20)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(370, 48)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 16)
        Me.Label16.Text = "Actual PS"
        '
        'txtActualPS
        '
        Me.txtActualPS.Location = New System.Drawing.Point(450, 45)
        Me.txtActualPS.Name = "txtActualPS"
        Me.txtActualPS.ReadOnly = True
        Me.txtActualPS.Size = New System.Drawing.Size(100, 20)
        '
        'btnNormal
        '
        Me.btnNormal.Location = New System.Drawing.Point(370, 75)
        Me.btnNormal.Name = "btnNormal"
        Me.btnNormal.Size = New System.Drawing.Size(80, 23)
        Me.btnNormal.Text = "Normal"
        '
        'btnRTPS
        '
        Me.btnRTPS.Location = New System.Drawing.Point(455, 75)
        Me.btnRTPS.Name = "btnRTPS"
        Me.btnRTPS.Size = New System.Drawing.Size(80, 23)
        Me.btnRTPS.Text = "RT into PS"
        '
        'btnWeather
        '
        Me.btnWeather.Location = New System.Drawing.Point(540, 75)
        Me.btnWeather.Name = "btnWeather"
        Me.btnWeather.Size = New System.Drawing.Size(80, 23)
        Me.btnWeather.Text = "Weather"
        '
        'PictureRTintoPS
        '
        Me.PictureRTintoPS.Location = New System.Drawing.Point(625, 77)
        Me.PictureRTintoPS.Name = "PictureRTintoPS"
        Me.PictureRTintoPS.Size = New System.Drawing.Size(20, 20)
        Me.PictureRTintoPS.Visible = False
        '
        'TA1
        '
        Me.TA1.Location = New System.Drawing.Point(370, 110)
        Me.TA1.Name = "TA1"
        Me.TA1.Size = New System.Drawing.Size(80, 23)
        Me.TA1.Text = "TA1"
        '
        'txtTA1
        '
        Me.txtTA1.Location = New System.Drawing.Point(455, 111)
        Me.txtTA1.Name = "txtTA1"
        Me.txtTA1.Size = New System.Drawing.Size(165, 20)
        Me.txtTA1.Text = "Traffic announcement on"
        '
        'PictureSTOP
        '
        Me.PictureSTOP.Location = New System.Drawing.Point(625, 111)
        Me.PictureSTOP.Name = "PictureSTOP"
        Me.PictureSTOP.Size = New System.Drawing.Size(20, 20)
        Me.PictureSTOP.Visible = False
        '
        'TA0
        '
        Me.TA0.Location = New System.Drawing.Point(370, 140)
        Me.TA0.Name = "TA0"
        Me.TA0.Size = New System.Drawing.Size(80, 23)
        Me.TA0.Text = "TA0"
        '
        'txtTA0
        '
        Me.txtTA0.Location = New System.Drawing.Point(455, 141)
        Me.txtTA0.Name = "txtTA0"
        Me.txtTA0.Size = New System.Drawing.Size(165, 20)
        Me.txtTA0.Text = "Traffic announcement end"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(370, 180)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 16)
        Me.Label17.Text = "Actual RT"
        '
        'txtActualRT
        '
        Me.txtActualRT.Location = New System.Drawing.Point(370, 198)
        Me.txtActualRT.Name = "txtActualRT"
        Me.txtActualRT.ReadOnly = True
        Me.txtActualRT.Size = New System.Drawing.Size(340, 20)
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(370, 228)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 16)
        Me.Label19.Text = "Instant RT"
        '
        'txtInstantRT
        '
        Me.txtInstantRT.Location = New System.Drawing.Point(370, 246)
        Me.txtInstantRT.MaxLength = 64
        Me.txtInstantRT.Name = "txtInstantRT"
        Me.txtInstantRT.Size = New System.Drawing.Size(340, 20)
        '
        'btnInstantRT
        '
        Me.btnInstantRT.Location = New System.Drawing.Point(370, 272)
        Me.btnInstantRT.Name = "btnInstantRT"
        Me.btnInstantRT.Size = New System.Drawing.Size(110, 23)
        Me.btnInstantRT.Text = "Send instant RT"
        '
        'btnStopInstantRT
        '
        Me.btnStopInstantRT.Location = New System.Drawing.Point(485, 272)
        Me.btnStopInstantRT.Name = "btnStopInstantRT"
        Me.btnStopInstantRT.Size = New System.Drawing.Size(110, 23)
        Me.btnStopInstantRT.Text = "Stop instant RT"
        '
        'PictureInstantText
        '
        Me.PictureInstantText.Location = New System.Drawing.Point(600, 274)
        Me.PictureInstantText.Name = "PictureInstantText"
        Me.PictureInstantText.Size = New System.Drawing.Size(20, 20)
        Me.PictureInstantText.Visible = False
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(10, 335)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 16)
        Me.Label18.Text = "RT bank"
        '
        'TextBoxBankRT
        '
        Me.TextBoxBankRT.Location = New System.Drawing.Point(10, 353)
        Me.TextBoxBankRT.Multiline = True
        Me.TextBoxBankRT.Name = "TextBoxBankRT"
        Me.TextBoxBankRT.ReadOnly = True
        Me.TextBoxBankRT.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxBankRT.Size = New System.Drawing.Size(350, 100)
        Me.TextBoxBankRT.Text = "EC 2005 RDS Encoder"
        '
        'btnOpenBank
        '
        Me.btnOpenBank.Location = New System.Drawing.Point(10, 460)
        Me.btnOpenBank.Name = "btnOpenBank"
        Me.btnOpenBank.Size = New System.Drawing.Size(90, 23)
        Me.btnOpenBank.Text = "Open bank"
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(105, 460)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(90, 23)
        Me.btnEdit.Text = "Edit bank"
        '
        'cmdSendEnc
        '
        Me.cmdSendEnc.Location = New System.Drawing.Point(370, 310)
        Me.cmdSendEnc.Name = "cmdSendEnc"
        Me.cmdSendEnc.Size = New System.Drawing.Size(110, 23)
        Me.cmdSendEnc.Text = "Send all"
        '
        'ComdRT
        '
        Me.ComdRT.Location = New System.Drawing.Point(485, 310)
        Me.ComdRT.Name = "ComdRT"
        Me.ComdRT.Size = New System.Drawing.Size(110, 23)
        Me.ComdRT.Text = "Send RT"
        '
        'cmdTestTime
        '
        Me.cmdTestTime.Location = New System.Drawing.Point(600, 310)
        Me.cmdTestTime.Name = "cmdTestTime"
        Me.cmdTestTime.Size = New System.Drawing.Size(110, 23)
        Me.cmdTestTime.Text = "Send time"
        '
        'cmdPrintPreview
        '
        Me.cmdPrintPreview.Location = New System.Drawing.Point(370, 345)
        Me.cmdPrintPreview.Name = "cmdPrintPreview"
        Me.cmdPrintPreview.Size = New System.Drawing.Size(110, 23)
        Me.cmdPrintPreview.Text = "Print preview"
        '
        'cmdParaPrint
        '
        Me.cmdParaPrint.Location = New System.Drawing.Point(485, 345)
        Me.cmdParaPrint.Name = "cmdParaPrint"
        Me.cmdParaPrint.Size = New System.Drawing.Size(110, 23)
        Me.cmdParaPrint.Text = "Print"
        '
        'cmdParaExport
        '
        Me.cmdParaExport.Location = New System.Drawing.Point(600, 345)
        Me.cmdParaExport.Name = "cmdParaExport"
        Me.cmdParaExport.Size = New System.Drawing.Size(110, 23)
        Me.cmdParaExport.Text = "Export"
        '
        'LinkMelrodex
        '
        Me.LinkMelrodex.Location = New System.Drawing.Point(370, 385)
        Me.LinkMelrodex.Name = "LinkMelrodex"
        Me.LinkMelrodex.Size = New System.Drawing.Size(110, 16)
        Me.LinkMelrodex.TabStop = True
        Me.LinkMelrodex.Text = "Encoder updates"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(560, 380)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(60, 60)
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(630, 380)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(60, 60)
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(370, 460)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(340, 20)
        Me.ProgressBar1.Visible = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(720, 540)
        Me.Controls.Add(Me.toolBar)
        Me.Controls.Add(Me.stbBar)
        Me.Controls.Add(Me.lblRDSPara)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPICode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtPTY)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtMS)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtDI)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtTP)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPscode)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtPS2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTrafficPS)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtWeatherPS)
        Me.Controls.Add(Me.chkPSAlternate)
        Me.Controls.Add(Me.PicturePS)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtAF1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtAF2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtAF3)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtAF4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtAF5)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtAF6)
        Me.Controls.Add(Me.txtAF7)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtActualPS)
        Me.Controls.Add(Me.btnNormal)
        Me.Controls.Add(Me.btnRTPS)
        Me.Controls.Add(Me.btnWeather)
        Me.Controls.Add(Me.PictureRTintoPS)
        Me.Controls.Add(Me.TA1)
        Me.Controls.Add(Me.txtTA1)
        Me.Controls.Add(Me.PictureSTOP)
        Me.Controls.Add(Me.TA0)
        Me.Controls.Add(Me.txtTA0)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtActualRT)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtInstantRT)
        Me.Controls.Add(Me.btnInstantRT)
        Me.Controls.Add(Me.btnStopInstantRT)
        Me.Controls.Add(Me.PictureInstantText)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TextBoxBankRT)
        Me.Controls.Add(Me.btnOpenBank)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.cmdSendEnc)
        Me.Controls.Add(Me.ComdRT)
        Me.Controls.Add(Me.cmdTestTime)
        Me.Controls.Add(Me.cmdPrintPreview)
        Me.Controls.Add(Me.cmdParaPrint)
        Me.Controls.Add(Me.cmdParaExport)
        Me.Controls.Add(Me.LinkMelrodex)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.ProgressBar1)
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "EC 2005 RDS Encoder"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents TextBoxBankRT As System.Windows.Forms.TextBox
    Friend WithEvents noteProcess As System.Diagnostics.Process
    Friend WithEvents btnStopInstantRT As System.Windows.Forms.Button
    Friend WithEvents btnInstantRT As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtInstantRT As System.Windows.Forms.TextBox
    Friend WithEvents txtActualRT As System.Windows.Forms.TextBox
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents TimerRT As System.Windows.Forms.Timer
    Friend WithEvents btnOpenBank As System.Windows.Forms.Button
    Friend WithEvents PicturePS As System.Windows.Forms.PictureBox
    Friend WithEvents chkPSAlternate As System.Windows.Forms.CheckBox
    Friend WithEvents TimerPS As System.Windows.Forms.Timer
    Friend WithEvents PictureSTOP As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtActualPS As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtWeatherPS As System.Windows.Forms.TextBox
    Friend WithEvents txtTrafficPS As System.Windows.Forms.TextBox
    Friend WithEvents btnNormal As System.Windows.Forms.Button
    Friend WithEvents btnRTPS As System.Windows.Forms.Button
    Friend WithEvents btnWeather As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents LinkMelrodex As System.Windows.Forms.LinkLabel
    Friend WithEvents btnPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents toolBar As System.Windows.Forms.ToolBar
    Friend WithEvents btnHELP As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSEND As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents stbTIME As System.Windows.Forms.StatusBarPanel
    Friend WithEvents stbBar As System.Windows.Forms.StatusBar
    Friend WithEvents stbRDS As System.Windows.Forms.StatusBarPanel
    Friend WithEvents TimerTime As System.Windows.Forms.Timer
    Friend WithEvents stbMelrodex As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuoddel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUSBNum As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPortNum As System.Windows.Forms.MenuItem
    Friend WithEvents cmdPrintPreview As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents cmdParaExport As System.Windows.Forms.Button
    Friend WithEvents cmdParaPrint As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPort As System.Windows.Forms.MenuItem
    Friend WithEvents PictureInstantText As System.Windows.Forms.PictureBox
    Friend WithEvents mnuTransparent As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSolid As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTransparency As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSend As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuSetRDSParam As System.Windows.Forms.MenuItem
    Friend WithEvents TA0 As System.Windows.Forms.Button
    Friend WithEvents TA1 As System.Windows.Forms.Button
    Friend WithEvents cmdTestTime As System.Windows.Forms.Button
    Friend WithEvents ComdRT As System.Windows.Forms.Button
    Friend WithEvents cmdSendEnc As System.Windows.Forms.Button
    Friend WithEvents txtTA1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTA0 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtPS2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAF7 As System.Windows.Forms.TextBox
    Friend WithEvents txtAF6 As System.Windows.Forms.TextBox
    Friend WithEvents txtAF5 As System.Windows.Forms.TextBox
    Friend WithEvents lblRDSPara As System.Windows.Forms.Label
    Friend WithEvents txtAF4 As System.Windows.Forms.TextBox
    Friend WithEvents txtAF3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAF2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAF1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTP As System.Windows.Forms.TextBox
    Friend WithEvents txtDI As System.Windows.Forms.TextBox
    Friend WithEvents txtMS As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPTY As System.Windows.Forms.TextBox
    Friend WithEvents txtPscode As System.Windows.Forms.TextBox
    Friend WithEvents TimerRTPS As System.Windows.Forms.Timer
    Friend WithEvents txtPICode As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mnuTA1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTA0 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureRTintoPS As System.Windows.Forms.PictureBox
    Friend WithEvents TimerTAmax As System.Windows.Forms.Timer

End Class
