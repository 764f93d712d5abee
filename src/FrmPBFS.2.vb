Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Security.Permissions
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Threading
Imports System.Threading.Thread
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Drawing
Imports System.Net.WebClient
Imports OpenQA
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Remote
Imports System.Drawing.Printing
Imports Newtonsoft.Json
Partial Public Class FrmPBFS
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPBFS))
        Me.tabPBFS = New System.Windows.Forms.TabControl()
        Me.tabMain = New System.Windows.Forms.TabPage()
        Me.gViewResults = New System.Windows.Forms.GroupBox()
        Me.lblLoadingResults = New System.Windows.Forms.Label()
        Me.lblTotalResults = New System.Windows.Forms.Label()
        Me.btnPrintResults = New System.Windows.Forms.Button()
        Me.btnSaveResults = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.dgvViewResultsM = New System.Windows.Forms.DataGridView()
        Me.btnRestart = New System.Windows.Forms.Button()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.btnPause = New System.Windows.Forms.Button()
        Me.lnkActivateMain = New System.Windows.Forms.LinkLabel()
        Me.MonthClendar_Drraw_Date = New System.Windows.Forms.MonthCalendar()
        Me.lblPb = New System.Windows.Forms.Label()
        Me.lblB6 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmbViewResults = New System.Windows.Forms.ComboBox()
        Me.btnViewResults = New System.Windows.Forms.Button()
        Me.lblPerSecond = New System.Windows.Forms.Label()
        Me.lblRemaining_Time = New System.Windows.Forms.Label()
        Me.EndLbl_Time = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblB3 = New System.Windows.Forms.Label()
        Me.lblB5 = New System.Windows.Forms.Label()
        Me.lblB4 = New System.Windows.Forms.Label()
        Me.lblB2 = New System.Windows.Forms.Label()
        Me.lblB1 = New System.Windows.Forms.Label()
        Me.lblMatch = New System.Windows.Forms.Label()
        Me.lblFilterName = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnUpdatePB_Numbers = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblDd = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblPp = New System.Windows.Forms.Label()
        Me.lblWb3 = New System.Windows.Forms.Label()
        Me.lblWb5 = New System.Windows.Forms.Label()
        Me.lblWb4 = New System.Windows.Forms.Label()
        Me.lblWb2 = New System.Windows.Forms.Label()
        Me.lblWb1 = New System.Windows.Forms.Label()
        Me.lblFNM = New System.Windows.Forms.Label()
        Me._lbl_2 = New System.Windows.Forms.Label()
        Me.lblFT = New System.Windows.Forms.Label()
        Me.lblDT = New System.Windows.Forms.Label()
        Me._lbl_1 = New System.Windows.Forms.Label()
        Me._lbl_0 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDrawDate = New System.Windows.Forms.Label()
        Me.lblNext_Drawing = New System.Windows.Forms.Label()
        Me.PBarMain = New System.Windows.Forms.ProgressBar()
        Me.percentage = New System.Windows.Forms.Label()
        Me.Elapse_Time = New System.Windows.Forms.Label()
        Me.tabFilters = New System.Windows.Forms.TabPage()
        Me.percent29 = New System.Windows.Forms.Label()
        Me.percent28 = New System.Windows.Forms.Label()
        Me.percent27 = New System.Windows.Forms.Label()
        Me.percent26 = New System.Windows.Forms.Label()
        Me.percent25 = New System.Windows.Forms.Label()
        Me.percent24 = New System.Windows.Forms.Label()
        Me.percent23 = New System.Windows.Forms.Label()
        Me.percent22 = New System.Windows.Forms.Label()
        Me.percent21 = New System.Windows.Forms.Label()
        Me.percent20 = New System.Windows.Forms.Label()
        Me.percent19 = New System.Windows.Forms.Label()
        Me.percent18 = New System.Windows.Forms.Label()
        Me.percent17 = New System.Windows.Forms.Label()
        Me.percent16 = New System.Windows.Forms.Label()
        Me.percent15 = New System.Windows.Forms.Label()
        Me.percent14 = New System.Windows.Forms.Label()
        Me.percent13 = New System.Windows.Forms.Label()
        Me.percent12 = New System.Windows.Forms.Label()
        Me.percent11 = New System.Windows.Forms.Label()
        Me.percent10 = New System.Windows.Forms.Label()
        Me.percent9 = New System.Windows.Forms.Label()
        Me.percent8 = New System.Windows.Forms.Label()
        Me.percent7 = New System.Windows.Forms.Label()
        Me.percent6 = New System.Windows.Forms.Label()
        Me.percent5 = New System.Windows.Forms.Label()
        Me.percent4 = New System.Windows.Forms.Label()
        Me.percent3 = New System.Windows.Forms.Label()
        Me.percent2 = New System.Windows.Forms.Label()
        Me.percent1 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.WaitC29 = New System.Windows.Forms.PictureBox()
        Me.WaitC28 = New System.Windows.Forms.PictureBox()
        Me.WaitC27 = New System.Windows.Forms.PictureBox()
        Me.WaitC26 = New System.Windows.Forms.PictureBox()
        Me.WaitC25 = New System.Windows.Forms.PictureBox()
        Me.WaitC24 = New System.Windows.Forms.PictureBox()
        Me.WaitC23 = New System.Windows.Forms.PictureBox()
        Me.WaitC22 = New System.Windows.Forms.PictureBox()
        Me.WaitC21 = New System.Windows.Forms.PictureBox()
        Me.WaitC20 = New System.Windows.Forms.PictureBox()
        Me.WaitC19 = New System.Windows.Forms.PictureBox()
        Me.WaitC18 = New System.Windows.Forms.PictureBox()
        Me.WaitC17 = New System.Windows.Forms.PictureBox()
        Me.WaitC16 = New System.Windows.Forms.PictureBox()
        Me.WaitC15 = New System.Windows.Forms.PictureBox()
        Me.WaitC14 = New System.Windows.Forms.PictureBox()
        Me.WaitC13 = New System.Windows.Forms.PictureBox()
        Me.WaitC12 = New System.Windows.Forms.PictureBox()
        Me.WaitC11 = New System.Windows.Forms.PictureBox()
        Me.WaitC10 = New System.Windows.Forms.PictureBox()
        Me.WaitC9 = New System.Windows.Forms.PictureBox()
        Me.WaitC8 = New System.Windows.Forms.PictureBox()
        Me.WaitC7 = New System.Windows.Forms.PictureBox()
        Me.WaitC6 = New System.Windows.Forms.PictureBox()
        Me.WaitC5 = New System.Windows.Forms.PictureBox()
        Me.WaitC4 = New System.Windows.Forms.PictureBox()
        Me.WaitC3 = New System.Windows.Forms.PictureBox()
        Me.WaitC2 = New System.Windows.Forms.PictureBox()
        Me.WaitC1 = New System.Windows.Forms.PictureBox()
        Me.lnkActivatePBFS = New System.Windows.Forms.LinkLabel()
        Me.lblActivate = New System.Windows.Forms.Label()
        Me.picCheck27 = New System.Windows.Forms.PictureBox()
        Me.picCheck26 = New System.Windows.Forms.PictureBox()
        Me.picCheck25 = New System.Windows.Forms.PictureBox()
        Me.picCheck24 = New System.Windows.Forms.PictureBox()
        Me.ChkFilter27 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter26 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter25 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter24 = New System.Windows.Forms.CheckBox()
        Me.picCheck29 = New System.Windows.Forms.PictureBox()
        Me.ChkFilter29 = New System.Windows.Forms.CheckBox()
        Me.picCheck17 = New System.Windows.Forms.PictureBox()
        Me.picCheck16 = New System.Windows.Forms.PictureBox()
        Me.picCheck23 = New System.Windows.Forms.PictureBox()
        Me.picCheck28 = New System.Windows.Forms.PictureBox()
        Me.picCheck22 = New System.Windows.Forms.PictureBox()
        Me.picCheck21 = New System.Windows.Forms.PictureBox()
        Me.picCheck20 = New System.Windows.Forms.PictureBox()
        Me.picCheck19 = New System.Windows.Forms.PictureBox()
        Me.picCheck18 = New System.Windows.Forms.PictureBox()
        Me.picCheck14 = New System.Windows.Forms.PictureBox()
        Me.picCheck13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ChkFilter23 = New System.Windows.Forms.CheckBox()
        Me.picCheck15 = New System.Windows.Forms.PictureBox()
        Me.picCheck12 = New System.Windows.Forms.PictureBox()
        Me.picCheck11 = New System.Windows.Forms.PictureBox()
        Me.picCheck10 = New System.Windows.Forms.PictureBox()
        Me.picCheck09 = New System.Windows.Forms.PictureBox()
        Me.picCheck08 = New System.Windows.Forms.PictureBox()
        Me.picCheck07 = New System.Windows.Forms.PictureBox()
        Me.picCheck06 = New System.Windows.Forms.PictureBox()
        Me.picCheck05 = New System.Windows.Forms.PictureBox()
        Me.picCheck04 = New System.Windows.Forms.PictureBox()
        Me.picCheck03 = New System.Windows.Forms.PictureBox()
        Me.picCheck02 = New System.Windows.Forms.PictureBox()
        Me.picCheck01 = New System.Windows.Forms.PictureBox()
        Me.cmdStartm = New System.Windows.Forms.Button()
        Me.ChkFilter21 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter3 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter14 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter13 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter1 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter5 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter4 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter19 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter22 = New System.Windows.Forms.CheckBox()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.ChkFilter28 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter2 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter9 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter16 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter8 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter12 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter17 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter7 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter15 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter10 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter18 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter20 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter6 = New System.Windows.Forms.CheckBox()
        Me.ChkFilter11 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tabCheck_Results = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.btnPrize_Chart = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pgBar = New System.Windows.Forms.ProgressBar()
        Me.btnView_Results = New System.Windows.Forms.Button()
        Me.cmbFilter = New System.Windows.Forms.ComboBox()
        Me.CmbPP = New System.Windows.Forms.ComboBox()
        Me.PBR = New System.Windows.Forms.TextBox()
        Me.WB5 = New System.Windows.Forms.TextBox()
        Me.WB4 = New System.Windows.Forms.TextBox()
        Me.WB3 = New System.Windows.Forms.TextBox()
        Me.WB2 = New System.Windows.Forms.TextBox()
        Me.WB1 = New System.Windows.Forms.TextBox()
        Me.T6 = New System.Windows.Forms.TextBox()
        Me.T5 = New System.Windows.Forms.TextBox()
        Me.T4 = New System.Windows.Forms.TextBox()
        Me.T3 = New System.Windows.Forms.TextBox()
        Me.T2 = New System.Windows.Forms.TextBox()
        Me.btnCheck_Results_Start = New System.Windows.Forms.Button()
        Me.btnCheck_Results_Close = New System.Windows.Forms.Button()
        Me.T1 = New System.Windows.Forms.TextBox()
        Me._lblNumbers_8 = New System.Windows.Forms.Label()
        Me._Label6_8 = New System.Windows.Forms.Label()
        Me.RsTotal = New System.Windows.Forms.Label()
        Me._lblNumbers_1 = New System.Windows.Forms.Label()
        Me._lblNumbers_0 = New System.Windows.Forms.Label()
        Me._lblNumbers_7 = New System.Windows.Forms.Label()
        Me._lblNumbers_6 = New System.Windows.Forms.Label()
        Me._lblNumbers_5 = New System.Windows.Forms.Label()
        Me._lblNumbers_4 = New System.Windows.Forms.Label()
        Me._lblNumbers_3 = New System.Windows.Forms.Label()
        Me._lblNumbers_2 = New System.Windows.Forms.Label()
        Me._Label6_7 = New System.Windows.Forms.Label()
        Me._Label6_6 = New System.Windows.Forms.Label()
        Me._Label6_5 = New System.Windows.Forms.Label()
        Me._Label6_4 = New System.Windows.Forms.Label()
        Me._Label6_3 = New System.Windows.Forms.Label()
        Me.lblMatchR = New System.Windows.Forms.Label()
        Me.lblTotalF = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblPowerPlay = New System.Windows.Forms.Label()
        Me.lblwpp = New System.Windows.Forms.Label()
        Me.lblw = New System.Windows.Forms.Label()
        Me.lblCostPP = New System.Windows.Forms.Label()
        Me.lblCost = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me._Label8_3 = New System.Windows.Forms.Label()
        Me._Label8_2 = New System.Windows.Forms.Label()
        Me._Label8_1 = New System.Windows.Forms.Label()
        Me._Label8_0 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me._Label6_2 = New System.Windows.Forms.Label()
        Me._Label6_1 = New System.Windows.Forms.Label()
        Me._Label6_0 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblInformation = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.tabUpdate = New System.Windows.Forms.TabPage()
        Me.picUpdateWait = New System.Windows.Forms.PictureBox()
        Me.cmdUpdateDB = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tabSetings = New System.Windows.Forms.TabPage()
        Me.chkBoxCD = New System.Windows.Forms.CheckBox()
        Me.lblEditTD = New System.Windows.Forms.Label()
        Me.chkBoxMC = New System.Windows.Forms.CheckBox()
        Me.ckbMainReturn = New System.Windows.Forms.CheckBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.btnSAO = New System.Windows.Forms.Button()
        Me.btnSetAanswers = New System.Windows.Forms.Button()
        Me.btnPrintTcks = New System.Windows.Forms.Button()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.chkBoxTM = New System.Windows.Forms.CheckBox()
        Me.chkBoxSD = New System.Windows.Forms.CheckBox()
        Me.chkBoxSL = New System.Windows.Forms.CheckBox()
        Me.chkBoxMD = New System.Windows.Forms.CheckBox()
        Me.btnSelectResume = New System.Windows.Forms.Button()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.CmbResume = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtPoweBallMaxMD = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.btnCreate = New System.Windows.Forms.Button()
        Me.btnDefaults = New System.Windows.Forms.Button()
        Me.txtFifthNumberMaxMD = New System.Windows.Forms.TextBox()
        Me.txtForthNumberMaxMD = New System.Windows.Forms.TextBox()
        Me.txtThirdNumberMaxMD = New System.Windows.Forms.TextBox()
        Me.txtSecondNumberMaxMD = New System.Windows.Forms.TextBox()
        Me.txtFirstNumberMaxMD = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtFifthNumberMinMD = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtForthNumberMinMD = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtThirdNumberMinMD = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtSecondNumberMinMD = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtFirstNumberMinMD = New System.Windows.Forms.TextBox()
        Me.tabStats = New System.Windows.Forms.TabPage()
        Me.pval = New System.Windows.Forms.TabControl()
        Me.Tab_Count = New System.Windows.Forms.TabPage()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.DgvCounts = New System.Windows.Forms.DataGridView()
        Me.Tab_BetweenLast = New System.Windows.Forms.TabPage()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.DgvAverages = New System.Windows.Forms.DataGridView()
        Me.Tab_BetweenAverage = New System.Windows.Forms.TabPage()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.DgvValue = New System.Windows.Forms.DataGridView()
        Me.Tab_Probability = New System.Windows.Forms.TabPage()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.DgbProbability = New System.Windows.Forms.DataGridView()
        Me.Tab_PVal = New System.Windows.Forms.TabPage()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.dgvPVal = New System.Windows.Forms.DataGridView()
        Me.Tab_HotCold = New System.Windows.Forms.TabPage()
        Me.TabHot_Cold_All = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnHCNStats = New System.Windows.Forms.Button()
        Me.txtBoxHotCold = New System.Windows.Forms.TextBox()
        Me.DgvHotColdWB1 = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.DgvHotColdWB2 = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.DgvHotColdWB3 = New System.Windows.Forms.DataGridView()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.DgvHotColdWB4 = New System.Windows.Forms.DataGridView()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.DgvHotColdWB5 = New System.Windows.Forms.DataGridView()
        Me.DgvHotCold = New System.Windows.Forms.DataGridView()
        Me.Tab_Pairs = New System.Windows.Forms.TabPage()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.DgvPairs = New System.Windows.Forms.DataGridView()
        Me.Tab_Frequency = New System.Windows.Forms.TabPage()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.dgvFrequency = New System.Windows.Forms.DataGridView()
        Me.Tab_History = New System.Windows.Forms.TabPage()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.DgvHistory = New System.Windows.Forms.DataGridView()
        Me.tabAbout = New System.Windows.Forms.TabPage()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblAboutVersion = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.dgvViewResults = New System.Windows.Forms.DataGridView()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Prize_Chart = New CodeVendor.Controls.Grouper()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Current_Time = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.picBackLeft = New System.Windows.Forms.PictureBox()
        Me.picBackRight = New System.Windows.Forms.PictureBox()
        Me.tabPBFS.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.gViewResults.SuspendLayout()
        CType(Me.dgvViewResultsM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabFilters.SuspendLayout()
        CType(Me.WaitC29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitC1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCheck01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCheck_Results.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabUpdate.SuspendLayout()
        CType(Me.picUpdateWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSetings.SuspendLayout()
        Me.tabStats.SuspendLayout()
        Me.pval.SuspendLayout()
        Me.Tab_Count.SuspendLayout()
        CType(Me.DgvCounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_BetweenLast.SuspendLayout()
        CType(Me.DgvAverages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_BetweenAverage.SuspendLayout()
        CType(Me.DgvValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Probability.SuspendLayout()
        CType(Me.DgbProbability, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_PVal.SuspendLayout()
        CType(Me.dgvPVal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_HotCold.SuspendLayout()
        Me.TabHot_Cold_All.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DgvHotColdWB1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.DgvHotColdWB2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.DgvHotColdWB3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.DgvHotColdWB4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.DgvHotColdWB5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvHotCold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Pairs.SuspendLayout()
        CType(Me.DgvPairs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Frequency.SuspendLayout()
        CType(Me.dgvFrequency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_History.SuspendLayout()
        CType(Me.DgvHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAbout.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvViewResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.picBackLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBackRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabPBFS
        '
        Me.tabPBFS.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tabPBFS.Controls.Add(Me.tabMain)
        Me.tabPBFS.Controls.Add(Me.tabFilters)
        Me.tabPBFS.Controls.Add(Me.tabCheck_Results)
        Me.tabPBFS.Controls.Add(Me.tabUpdate)
        Me.tabPBFS.Controls.Add(Me.tabSetings)
        Me.tabPBFS.Controls.Add(Me.tabStats)
        Me.tabPBFS.Controls.Add(Me.tabAbout)
        Me.tabPBFS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPBFS.ImageList = Me.ImageList1
        Me.tabPBFS.Location = New System.Drawing.Point(1, 3)
        Me.tabPBFS.Name = "tabPBFS"
        Me.tabPBFS.SelectedIndex = 0
        Me.tabPBFS.Size = New System.Drawing.Size(985, 615)
        Me.tabPBFS.TabIndex = 1
        '
        'tabMain
        '
        Me.tabMain.BackColor = System.Drawing.Color.White
        Me.tabMain.BackgroundImage = CType(resources.GetObject("tabMain.BackgroundImage"), System.Drawing.Image)
        Me.tabMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tabMain.Controls.Add(Me.gViewResults)
        Me.tabMain.Controls.Add(Me.btnRestart)
        Me.tabMain.Controls.Add(Me.TextBox9)
        Me.tabMain.Controls.Add(Me.btnPause)
        Me.tabMain.Controls.Add(Me.lnkActivateMain)
        Me.tabMain.Controls.Add(Me.MonthClendar_Drraw_Date)
        Me.tabMain.Controls.Add(Me.lblPb)
        Me.tabMain.Controls.Add(Me.lblB6)
        Me.tabMain.Controls.Add(Me.PictureBox1)
        Me.tabMain.Controls.Add(Me.cmbViewResults)
        Me.tabMain.Controls.Add(Me.btnViewResults)
        Me.tabMain.Controls.Add(Me.lblPerSecond)
        Me.tabMain.Controls.Add(Me.lblRemaining_Time)
        Me.tabMain.Controls.Add(Me.EndLbl_Time)
        Me.tabMain.Controls.Add(Me.Label28)
        Me.tabMain.Controls.Add(Me.Label11)
        Me.tabMain.Controls.Add(Me.cmdClose)
        Me.tabMain.Controls.Add(Me.lblB3)
        Me.tabMain.Controls.Add(Me.lblB5)
        Me.tabMain.Controls.Add(Me.lblB4)
        Me.tabMain.Controls.Add(Me.lblB2)
        Me.tabMain.Controls.Add(Me.lblB1)
        Me.tabMain.Controls.Add(Me.lblMatch)
        Me.tabMain.Controls.Add(Me.lblFilterName)
        Me.tabMain.Controls.Add(Me.Label7)
        Me.tabMain.Controls.Add(Me.btnUpdatePB_Numbers)
        Me.tabMain.Controls.Add(Me.Label5)
        Me.tabMain.Controls.Add(Me.Label6)
        Me.tabMain.Controls.Add(Me.lblDd)
        Me.tabMain.Controls.Add(Me.lblDate)
        Me.tabMain.Controls.Add(Me.lblPp)
        Me.tabMain.Controls.Add(Me.lblWb3)
        Me.tabMain.Controls.Add(Me.lblWb5)
        Me.tabMain.Controls.Add(Me.lblWb4)
        Me.tabMain.Controls.Add(Me.lblWb2)
        Me.tabMain.Controls.Add(Me.lblWb1)
        Me.tabMain.Controls.Add(Me.lblFNM)
        Me.tabMain.Controls.Add(Me._lbl_2)
        Me.tabMain.Controls.Add(Me.lblFT)
        Me.tabMain.Controls.Add(Me.lblDT)
        Me.tabMain.Controls.Add(Me._lbl_1)
        Me.tabMain.Controls.Add(Me._lbl_0)
        Me.tabMain.Controls.Add(Me.Label1)
        Me.tabMain.Controls.Add(Me.lblDrawDate)
        Me.tabMain.Controls.Add(Me.lblNext_Drawing)
        Me.tabMain.Controls.Add(Me.PBarMain)
        Me.tabMain.Controls.Add(Me.percentage)
        Me.tabMain.Controls.Add(Me.Elapse_Time)
        Me.tabMain.ImageIndex = 0
        Me.tabMain.Location = New System.Drawing.Point(4, 32)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMain.Size = New System.Drawing.Size(977, 579)
        Me.tabMain.TabIndex = 0
        Me.tabMain.Text = "Main"
        '
        'gViewResults
        '
        Me.gViewResults.Controls.Add(Me.lblLoadingResults)
        Me.gViewResults.Controls.Add(Me.lblTotalResults)
        Me.gViewResults.Controls.Add(Me.btnPrintResults)
        Me.gViewResults.Controls.Add(Me.btnSaveResults)
        Me.gViewResults.Controls.Add(Me.Button1)
        Me.gViewResults.Controls.Add(Me.dgvViewResultsM)
        Me.gViewResults.Location = New System.Drawing.Point(148, 0)
        Me.gViewResults.Name = "gViewResults"
        Me.gViewResults.Size = New System.Drawing.Size(695, 502)
        Me.gViewResults.TabIndex = 132
        Me.gViewResults.TabStop = False
        Me.gViewResults.Text = "View Results"
        Me.gViewResults.Visible = False
        '
        'lblLoadingResults
        '
        Me.lblLoadingResults.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoadingResults.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoadingResults.Location = New System.Drawing.Point(32, 218)
        Me.lblLoadingResults.Name = "lblLoadingResults"
        Me.lblLoadingResults.Size = New System.Drawing.Size(640, 29)
        Me.lblLoadingResults.TabIndex = 7
        Me.lblLoadingResults.Text = "Loading Results... (Please Wait)"
        Me.lblLoadingResults.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLoadingResults.Visible = False
        '
        'lblTotalResults
        '
        Me.lblTotalResults.AutoSize = True
        Me.lblTotalResults.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalResults.Location = New System.Drawing.Point(224, 467)
        Me.lblTotalResults.Name = "lblTotalResults"
        Me.lblTotalResults.Size = New System.Drawing.Size(117, 19)
        Me.lblTotalResults.TabIndex = 6
        Me.lblTotalResults.Text = "Total Results:"
        '
        'btnPrintResults
        '
        Me.btnPrintResults.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintResults.Location = New System.Drawing.Point(113, 464)
        Me.btnPrintResults.Name = "btnPrintResults"
        Me.btnPrintResults.Size = New System.Drawing.Size(78, 29)
        Me.btnPrintResults.TabIndex = 4
        Me.btnPrintResults.Text = "Print"
        Me.btnPrintResults.UseVisualStyleBackColor = True
        '
        'btnSaveResults
        '
        Me.btnSaveResults.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveResults.Location = New System.Drawing.Point(16, 464)
        Me.btnSaveResults.Name = "btnSaveResults"
        Me.btnSaveResults.Size = New System.Drawing.Size(78, 29)
        Me.btnSaveResults.TabIndex = 3
        Me.btnSaveResults.Text = "Save"
        Me.btnSaveResults.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(608, 463)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 30)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'dgvViewResultsM
        '
        Me.dgvViewResultsM.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvViewResultsM.AllowUserToAddRows = False
        Me.dgvViewResultsM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvViewResultsM.Location = New System.Drawing.Point(16, 25)
        Me.dgvViewResultsM.Name = "dgvViewResultsM"
        Me.dgvViewResultsM.RowHeadersWidth = 51
        Me.dgvViewResultsM.Size = New System.Drawing.Size(667, 425)
        Me.dgvViewResultsM.TabIndex = 1
        '
        'btnRestart
        '
        Me.btnRestart.BackColor = System.Drawing.SystemColors.Control
        Me.btnRestart.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRestart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRestart.Location = New System.Drawing.Point(748, 539)
        Me.btnRestart.Name = "btnRestart"
        Me.btnRestart.Size = New System.Drawing.Size(92, 32)
        Me.btnRestart.TabIndex = 133
        Me.btnRestart.Tag = "Restart PBFS"
        Me.btnRestart.Text = "Restart"
        Me.btnRestart.UseVisualStyleBackColor = False
        AddHandler Me.btnRestart.Click, AddressOf Me.btnRestart_Click
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(865, 463)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(100, 26)
        Me.TextBox9.TabIndex = 130
        Me.TextBox9.Visible = False
        '
        'btnPause
        '
        Me.btnPause.BackColor = System.Drawing.SystemColors.Control
        Me.btnPause.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPause.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPause.Location = New System.Drawing.Point(23, 539)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(92, 32)
        Me.btnPause.TabIndex = 129
        Me.btnPause.Text = "Pa&use"
        Me.btnPause.UseVisualStyleBackColor = False
        '
        'lnkActivateMain
        '
        Me.lnkActivateMain.AutoSize = True
        Me.lnkActivateMain.BackColor = System.Drawing.Color.Transparent
        Me.lnkActivateMain.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkActivateMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkActivateMain.Location = New System.Drawing.Point(880, 15)
        Me.lnkActivateMain.Name = "lnkActivateMain"
        Me.lnkActivateMain.Size = New System.Drawing.Size(74, 22)
        Me.lnkActivateMain.TabIndex = 128
        Me.lnkActivateMain.TabStop = True
        Me.lnkActivateMain.Text = "Activate"
        Me.lnkActivateMain.Visible = False
        '
        'MonthClendar_Drraw_Date
        '
        Me.MonthClendar_Drraw_Date.Location = New System.Drawing.Point(71, 321)
        Me.MonthClendar_Drraw_Date.Name = "MonthClendar_Drraw_Date"
        Me.MonthClendar_Drraw_Date.TabIndex = 97
        '
        'lblPb
        '
        Me.lblPb.BackColor = System.Drawing.Color.Transparent
        Me.lblPb.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPb.ForeColor = System.Drawing.Color.White
        Me.lblPb.Image = CType(resources.GetObject("lblPb.Image"), System.Drawing.Image)
        Me.lblPb.Location = New System.Drawing.Point(319, 327)
        Me.lblPb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPb.Name = "lblPb"
        Me.lblPb.Size = New System.Drawing.Size(52, 49)
        Me.lblPb.TabIndex = 113
        Me.lblPb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblB6
        '
        Me.lblB6.BackColor = System.Drawing.Color.Transparent
        Me.lblB6.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB6.ForeColor = System.Drawing.Color.White
        Me.lblB6.Image = CType(resources.GetObject("lblB6.Image"), System.Drawing.Image)
        Me.lblB6.Location = New System.Drawing.Point(879, 122)
        Me.lblB6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblB6.Name = "lblB6"
        Me.lblB6.Size = New System.Drawing.Size(52, 49)
        Me.lblB6.TabIndex = 112
        Me.lblB6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(242, 395)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(91, 10)
        Me.PictureBox1.TabIndex = 111
        Me.PictureBox1.TabStop = False
        '
        'cmbViewResults
        '
        Me.cmbViewResults.FormattingEnabled = True
        Me.cmbViewResults.Location = New System.Drawing.Point(586, 395)
        Me.cmbViewResults.Name = "cmbViewResults"
        Me.cmbViewResults.Size = New System.Drawing.Size(217, 28)
        Me.cmbViewResults.TabIndex = 105
        '
        'btnViewResults
        '
        Me.btnViewResults.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewResults.Location = New System.Drawing.Point(831, 395)
        Me.btnViewResults.Name = "btnViewResults"
        Me.btnViewResults.Size = New System.Drawing.Size(124, 29)
        Me.btnViewResults.TabIndex = 104
        Me.btnViewResults.Text = "View Results"
        Me.btnViewResults.UseVisualStyleBackColor = True
        '
        'lblPerSecond
        '
        Me.lblPerSecond.AutoSize = True
        Me.lblPerSecond.BackColor = System.Drawing.Color.Transparent
        Me.lblPerSecond.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPerSecond.Location = New System.Drawing.Point(433, 542)
        Me.lblPerSecond.Name = "lblPerSecond"
        Me.lblPerSecond.Size = New System.Drawing.Size(209, 23)
        Me.lblPerSecond.TabIndex = 103
        Me.lblPerSecond.Text = "Calculations Second:"
        Me.lblPerSecond.Visible = False
        '
        'lblRemaining_Time
        '
        Me.lblRemaining_Time.AutoSize = True
        Me.lblRemaining_Time.BackColor = System.Drawing.Color.Transparent
        Me.lblRemaining_Time.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemaining_Time.Location = New System.Drawing.Point(142, 542)
        Me.lblRemaining_Time.Name = "lblRemaining_Time"
        Me.lblRemaining_Time.Size = New System.Drawing.Size(172, 23)
        Me.lblRemaining_Time.TabIndex = 102
        Me.lblRemaining_Time.Text = "Remaining Time:"
        Me.lblRemaining_Time.Visible = False
        '
        'EndLbl_Time
        '
        Me.EndLbl_Time.AutoSize = True
        Me.EndLbl_Time.Location = New System.Drawing.Point(20, 531)
        Me.EndLbl_Time.Name = "EndLbl_Time"
        Me.EndLbl_Time.Size = New System.Drawing.Size(94, 20)
        Me.EndLbl_Time.TabIndex = 100
        Me.EndLbl_Time.Text = "End Time:"
        Me.EndLbl_Time.Visible = False
        '
        'Label28
        '
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(583, 312)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(372, 23)
        Me.Label28.TabIndex = 91
        Me.Label28.Text = " " & vbTab & "Current Estimated Jackpot"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(583, 351)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(372, 23)
        Me.Label11.TabIndex = 90
        Me.Label11.Text = "..."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(864, 539)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(92, 32)
        Me.cmdClose.TabIndex = 87
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lblB3
        '
        Me.lblB3.BackColor = System.Drawing.Color.Transparent
        Me.lblB3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB3.Image = CType(resources.GetObject("lblB3.Image"), System.Drawing.Image)
        Me.lblB3.Location = New System.Drawing.Point(700, 122)
        Me.lblB3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblB3.Name = "lblB3"
        Me.lblB3.Size = New System.Drawing.Size(52, 49)
        Me.lblB3.TabIndex = 82
        Me.lblB3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblB5
        '
        Me.lblB5.BackColor = System.Drawing.Color.Transparent
        Me.lblB5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB5.Image = CType(resources.GetObject("lblB5.Image"), System.Drawing.Image)
        Me.lblB5.Location = New System.Drawing.Point(802, 122)
        Me.lblB5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblB5.Name = "lblB5"
        Me.lblB5.Size = New System.Drawing.Size(52, 49)
        Me.lblB5.TabIndex = 84
        Me.lblB5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblB4
        '
        Me.lblB4.BackColor = System.Drawing.Color.Transparent
        Me.lblB4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB4.Image = CType(resources.GetObject("lblB4.Image"), System.Drawing.Image)
        Me.lblB4.Location = New System.Drawing.Point(751, 122)
        Me.lblB4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblB4.Name = "lblB4"
        Me.lblB4.Size = New System.Drawing.Size(52, 49)
        Me.lblB4.TabIndex = 83
        Me.lblB4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblB2
        '
        Me.lblB2.BackColor = System.Drawing.Color.Transparent
        Me.lblB2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB2.Image = CType(resources.GetObject("lblB2.Image"), System.Drawing.Image)
        Me.lblB2.Location = New System.Drawing.Point(648, 121)
        Me.lblB2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblB2.Name = "lblB2"
        Me.lblB2.Size = New System.Drawing.Size(52, 49)
        Me.lblB2.TabIndex = 81
        Me.lblB2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblB1
        '
        Me.lblB1.BackColor = System.Drawing.Color.Transparent
        Me.lblB1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB1.Image = CType(resources.GetObject("lblB1.Image"), System.Drawing.Image)
        Me.lblB1.Location = New System.Drawing.Point(596, 121)
        Me.lblB1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblB1.Name = "lblB1"
        Me.lblB1.Size = New System.Drawing.Size(52, 49)
        Me.lblB1.TabIndex = 80
        Me.lblB1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMatch
        '
        Me.lblMatch.BackColor = System.Drawing.Color.White
        Me.lblMatch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMatch.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMatch.Location = New System.Drawing.Point(584, 240)
        Me.lblMatch.Name = "lblMatch"
        Me.lblMatch.Size = New System.Drawing.Size(372, 23)
        Me.lblMatch.TabIndex = 79
        Me.lblMatch.Text = "Match / No Match"
        Me.lblMatch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFilterName
        '
        Me.lblFilterName.BackColor = System.Drawing.Color.White
        Me.lblFilterName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFilterName.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilterName.Location = New System.Drawing.Point(584, 200)
        Me.lblFilterName.Name = "lblFilterName"
        Me.lblFilterName.Size = New System.Drawing.Size(372, 23)
        Me.lblFilterName.TabIndex = 78
        Me.lblFilterName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(586, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(370, 23)
        Me.Label7.TabIndex = 76
        Me.Label7.Text = "(Valrerix Software)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnUpdatePB_Numbers
        '
        Me.btnUpdatePB_Numbers.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdatePB_Numbers.Location = New System.Drawing.Point(46, 382)
        Me.btnUpdatePB_Numbers.Name = "btnUpdatePB_Numbers"
        Me.btnUpdatePB_Numbers.Size = New System.Drawing.Size(95, 31)
        Me.btnUpdatePB_Numbers.TabIndex = 72
        Me.btnUpdatePB_Numbers.Text = "Re&fresh"
        Me.btnUpdatePB_Numbers.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(20, 432)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(936, 28)
        Me.Label5.TabIndex = 71
        Me.Label5.Text = "PowerBall Filter System (Initializing)..."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label6.Location = New System.Drawing.Point(55, 262)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(278, 24)
        Me.Label6.TabIndex = 70
        Me.Label6.Text = "PowerBall Winning Numbers"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDd
        '
        Me.lblDd.AutoSize = True
        Me.lblDd.BackColor = System.Drawing.Color.Transparent
        Me.lblDd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDd.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDd.Location = New System.Drawing.Point(164, 303)
        Me.lblDd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDd.Name = "lblDd"
        Me.lblDd.Size = New System.Drawing.Size(128, 21)
        Me.lblDd.TabIndex = 69
        Me.lblDd.Text = "MM/DD/YYYY"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.ForeColor = System.Drawing.Color.Blue
        Me.lblDate.Location = New System.Drawing.Point(45, 302)
        Me.lblDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(107, 21)
        Me.lblDate.TabIndex = 68
        Me.lblDate.Text = "Draw Date:"
        '
        'lblPp
        '
        Me.lblPp.AutoSize = True
        Me.lblPp.BackColor = System.Drawing.Color.Transparent
        Me.lblPp.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPp.ForeColor = System.Drawing.Color.Black
        Me.lblPp.Location = New System.Drawing.Point(350, 388)
        Me.lblPp.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPp.Name = "lblPp"
        Me.lblPp.Size = New System.Drawing.Size(21, 24)
        Me.lblPp.TabIndex = 67
        Me.lblPp.Text = "0"
        Me.lblPp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWb3
        '
        Me.lblWb3.BackColor = System.Drawing.Color.Transparent
        Me.lblWb3.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWb3.Image = CType(resources.GetObject("lblWb3.Image"), System.Drawing.Image)
        Me.lblWb3.Location = New System.Drawing.Point(141, 327)
        Me.lblWb3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWb3.Name = "lblWb3"
        Me.lblWb3.Size = New System.Drawing.Size(52, 49)
        Me.lblWb3.TabIndex = 63
        Me.lblWb3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWb5
        '
        Me.lblWb5.BackColor = System.Drawing.Color.Transparent
        Me.lblWb5.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWb5.Image = CType(resources.GetObject("lblWb5.Image"), System.Drawing.Image)
        Me.lblWb5.Location = New System.Drawing.Point(243, 327)
        Me.lblWb5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWb5.Name = "lblWb5"
        Me.lblWb5.Size = New System.Drawing.Size(52, 49)
        Me.lblWb5.TabIndex = 65
        Me.lblWb5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWb4
        '
        Me.lblWb4.BackColor = System.Drawing.Color.Transparent
        Me.lblWb4.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWb4.Image = CType(resources.GetObject("lblWb4.Image"), System.Drawing.Image)
        Me.lblWb4.Location = New System.Drawing.Point(192, 327)
        Me.lblWb4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWb4.Name = "lblWb4"
        Me.lblWb4.Size = New System.Drawing.Size(52, 49)
        Me.lblWb4.TabIndex = 64
        Me.lblWb4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWb2
        '
        Me.lblWb2.BackColor = System.Drawing.Color.Transparent
        Me.lblWb2.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWb2.Image = CType(resources.GetObject("lblWb2.Image"), System.Drawing.Image)
        Me.lblWb2.Location = New System.Drawing.Point(89, 326)
        Me.lblWb2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWb2.Name = "lblWb2"
        Me.lblWb2.Size = New System.Drawing.Size(52, 49)
        Me.lblWb2.TabIndex = 62
        Me.lblWb2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWb1
        '
        Me.lblWb1.BackColor = System.Drawing.Color.Transparent
        Me.lblWb1.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWb1.Image = CType(resources.GetObject("lblWb1.Image"), System.Drawing.Image)
        Me.lblWb1.Location = New System.Drawing.Point(41, 327)
        Me.lblWb1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWb1.Name = "lblWb1"
        Me.lblWb1.Size = New System.Drawing.Size(52, 49)
        Me.lblWb1.TabIndex = 60
        Me.lblWb1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFNM
        '
        Me.lblFNM.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFNM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFNM.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFNM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFNM.Location = New System.Drawing.Point(223, 186)
        Me.lblFNM.Name = "lblFNM"
        Me.lblFNM.Size = New System.Drawing.Size(172, 32)
        Me.lblFNM.TabIndex = 14
        Me.lblFNM.Text = "0"
        Me.lblFNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lbl_2
        '
        Me._lbl_2.BackColor = System.Drawing.SystemColors.ScrollBar
        Me._lbl_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lbl_2.Font = New System.Drawing.Font("Tahoma", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lbl_2.Location = New System.Drawing.Point(23, 185)
        Me._lbl_2.Name = "_lbl_2"
        Me._lbl_2.Size = New System.Drawing.Size(192, 32)
        Me._lbl_2.TabIndex = 13
        Me._lbl_2.Text = "Filtered No Match:"
        Me._lbl_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFT
        '
        Me.lblFT.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFT.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFT.Location = New System.Drawing.Point(223, 135)
        Me.lblFT.Name = "lblFT"
        Me.lblFT.Size = New System.Drawing.Size(172, 32)
        Me.lblFT.TabIndex = 12
        Me.lblFT.Text = "0"
        Me.lblFT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDT
        '
        Me.lblDT.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblDT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDT.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDT.Location = New System.Drawing.Point(223, 85)
        Me.lblDT.Name = "lblDT"
        Me.lblDT.Size = New System.Drawing.Size(172, 32)
        Me.lblDT.TabIndex = 11
        Me.lblDT.Text = "0"
        Me.lblDT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lbl_1
        '
        Me._lbl_1.BackColor = System.Drawing.SystemColors.ScrollBar
        Me._lbl_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lbl_1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lbl_1.Location = New System.Drawing.Point(23, 135)
        Me._lbl_1.Name = "_lbl_1"
        Me._lbl_1.Size = New System.Drawing.Size(192, 32)
        Me._lbl_1.TabIndex = 10
        Me._lbl_1.Text = "Filtered Match:"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
