Imports MetaFrameCOM
Imports System
Imports Microsoft.Win32
Imports System.DirectoryServices

Partial Public Class frmPCMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' WithEvents is what lets "Handles" clauses attach event handlers to these fields. Dropping
    ''' the keyword or renaming a field stops those handlers from compiling. Each field is Friend,
    ''' so other types in this assembly can reach the controls directly.
    ''' </summary>
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveIMA As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' TreeView and ListView items refer to images in an ImageList by index or key. Inserting or
    ''' reordering images shifts every index-based reference.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents lblProgressBar1 As System.Windows.Forms.Label
    Friend WithEvents lblProgressBar As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents mnuSaveAs2KWTSUPRN As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveAsTSEWTSUPRN As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRemovedPrinters As System.Windows.Forms.MenuItem
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents cbo2KCustomDriver As System.Windows.Forms.ComboBox
    Friend WithEvents mnuPCMainFilesSaveAs As System.Windows.Forms.MenuItem
    Friend WithEvents cmdSuggestedAdd As System.Windows.Forms.Button
    Friend WithEvents mnuPCMainToolsOptions As System.Windows.Forms.MenuItem
    Friend WithEvents lstSuggestedDriver As System.Windows.Forms.ListBox
    Friend WithEvents cboNTCustomDriver As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAddCustom As System.Windows.Forms.Button
    Friend WithEvents mnuPCMainFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    ''' <summary>
    ''' Declared as a TextBox despite the "lbl" prefix, so it has TextBox members such as ReadOnly
    ''' and SelectionStart. Code that assigns it to a Label variable will not compile.
    ''' </summary>
    Friend WithEvents lblConfiguredDriver As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents mnuPCMainHelpAbout As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Also a TextBox, not a Label.
    ''' </summary>
    Friend WithEvents lblFailedPrinter As System.Windows.Forms.TextBox
    Friend WithEvents cmdRemoveFromList As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents mnuPCMainHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' MainMenu, MenuItem, ContextMenu and StatusBar are the older Windows Forms menu and status
    ''' classes, not MenuStrip, ToolStripMenuItem or StatusStrip. Handlers and properties written
    ''' for one family do not carry over to the other.
    ''' </summary>
    Friend WithEvents mnuPCMain As System.Windows.Forms.MainMenu
    Friend WithEvents lblNumOfServers As System.Windows.Forms.Label
    Friend WithEvents lblNumOfPrintDrivers As System.Windows.Forms.Label
    ''' <summary>
    ''' An EventLog component raises EntryWritten only after EnableRaisingEvents is set to True.
    ''' Declaring it WithEvents does not turn that on.
    ''' </summary>
    Friend WithEvents EventLog1 As System.Diagnostics.EventLog
    Friend WithEvents lstServers As System.Windows.Forms.ListView
    ''' <summary>
    ''' A ColumnHeader has effect only after it is added to a ListView's Columns collection. Column
    ''' order there fixes the SubItems index that each column shows.
    ''' </summary>
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents PrintDriver As System.Windows.Forms.ColumnHeader
    Friend WithEvents ServerPlatform As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents lblNumIMAMappings As System.Windows.Forms.Label
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents cmdDeleteIMAMappings As System.Windows.Forms.Button
    Friend WithEvents ClientDriver As System.Windows.Forms.ColumnHeader
    Friend WithEvents ServerDriver As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdEditSession As System.Windows.Forms.Button
    Friend WithEvents lblNumSessionMappings As System.Windows.Forms.Label
    Friend WithEvents ListViewSessionMappings As System.Windows.Forms.ListView
    Friend WithEvents cmdDeleteSessionMappings As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RadioButtons that share a parent container uncheck one another automatically. Moving one of
    ''' these four into a different container lets two be checked at once.
    ''' </summary>
    Friend WithEvents rdoBoth As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUPDifNativeNotThere As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUPDOnly As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNativeOnly As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmdSaveSettings As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents ctxmnu2 As System.Windows.Forms.MenuItem
    Friend WithEvents ctxmnu4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCloseDriverDetails As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtDrvVersion As System.Windows.Forms.TextBox
    Friend WithEvents txtDrvTempDir As System.Windows.Forms.TextBox
    Friend WithEvents txtDrvProvider As System.Windows.Forms.TextBox
    Friend WithEvents txtDrvOEMURL As System.Windows.Forms.TextBox
    Friend WithEvents txtDrvMonitor As System.Windows.Forms.TextBox
    Friend WithEvents txtDrvManufacturer As System.Windows.Forms.TextBox
    Friend WithEvents txtDrvHelpFile As System.Windows.Forms.TextBox
    Friend WithEvents txtDrvHardwareID As System.Windows.Forms.TextBox
    Friend WithEvents txtDrvDriver As System.Windows.Forms.TextBox
    Friend WithEvents txtDrvDatatype As System.Windows.Forms.TextBox
    Friend WithEvents txtDrvDataFile As System.Windows.Forms.TextBox
    Friend WithEvents txtDrvConfigFile As System.Windows.Forms.TextBox
    ''' <summary>
    ''' StatusBarPanel objects are only drawn when the owning StatusBar has ShowPanels set to True.
    ''' Otherwise the bar shows only its own Text.
    ''' </summary>
    Friend WithEvents sbarLeft As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbarRight As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mnuUpdateDB As System.Windows.Forms.MenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Also a TextBox, not a Label.
    ''' </summary>
    Friend WithEvents lblPlatform As System.Windows.Forms.TextBox
    Friend WithEvents cboServers As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents ctxmnu5 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdLegend As System.Windows.Forms.Button
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents lblFailedTimes As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdTSEDrvDetailsClose As System.Windows.Forms.Button
    Friend WithEvents txtTSEConfigurationFile As System.Windows.Forms.TextBox
    Friend WithEvents txtTSEDataFile As System.Windows.Forms.TextBox
    Friend WithEvents txtTSEDriver As System.Windows.Forms.TextBox
    Friend WithEvents txtTSEMonitor As System.Windows.Forms.TextBox
    Friend WithEvents txtTSEVersion As System.Windows.Forms.TextBox
    Friend WithEvents txtDatatype As System.Windows.Forms.TextBox
    Friend WithEvents txtTSEHelpFile As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cbo2K3CustomDriver As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkAllFR3Servers As System.Windows.Forms.CheckBox
    Friend WithEvents chkApplyAllServers As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSaveUPDSettings As System.Windows.Forms.Button
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lstUPDServerValues As System.Windows.Forms.ListView
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSelectedServer As System.Windows.Forms.Label
    ''' <summary>
    ''' rdoDisableUPD and rdoEnableUPD are only mutually exclusive while they share a parent
    ''' container.
    ''' </summary>
    Friend WithEvents rdoDisableUPD As System.Windows.Forms.RadioButton
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents rdoEnableUPD As System.Windows.Forms.RadioButton
    Friend WithEvents chkUPD2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUPD1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuSaveAs2K3WTSUPRN As System.Windows.Forms.MenuItem
    Friend WithEvents Label18 As System.Windows.Forms.Label

#Region "Variables"
    ''' <summary>
    ''' Friend, so any code in this assembly can read or replace the farm object. It stays Nothing
    ''' until assigned, and any member call made before then throws a NullReferenceException.
    ''' </summary>
    Friend farm As MetaFrameFarm
    ''' <summary>
    ''' A class-level Dim is Private in Visual Basic, so only this class can reach farm3. Like farm,
    ''' it is Nothing until assigned.
    ''' </summary>
    Dim farm3 As IMetaFrameFarm3
    ''' <summary>
    ''' Also Private and Nothing until set. Its type is a separate COM interface from farm3's, so
    ''' each of the two fields has to be assigned on its own.
    ''' </summary>
    Dim winFarm3 As IMetaFrameWinFarm3
#End Region

#Region " Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuSaveIMA = New System.Windows.Forms.MenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.lblProgressBar1 = New System.Windows.Forms.Label
        Me.lblProgressBar = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.mnuSaveAs2KWTSUPRN = New System.Windows.Forms.MenuItem
        Me.mnuSaveAsTSEWTSUPRN = New System.Windows.Forms.MenuItem
        Me.mnuRemovedPrinters = New System.Windows.Forms.MenuItem
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.cbo2KCustomDriver = New System.Windows.Forms.ComboBox
        Me.mnuPCMainFilesSaveAs = New System.Windows.Forms.MenuItem
        Me.cmdSuggestedAdd = New System.Windows.Forms.Button
        Me.mnuPCMainToolsOptions = New System.Windows.Forms.MenuItem
        Me.lstSuggestedDriver = New System.Windows.Forms.ListBox
        Me.cboNTCustomDriver = New System.Windows.Forms.ComboBox
        Me.cmdAddCustom = New System.Windows.Forms.Button
        Me.mnuPCMainFileExit = New System.Windows.Forms.MenuItem
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.lblConfiguredDriver = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.mnuPCMainHelpAbout = New System.Windows.Forms.MenuItem
        Me.lblFailedPrinter = New System.Windows.Forms.TextBox
        Me.cmdRemoveFromList = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.mnuPCMainHelp = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.cmdBack = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.mnuPCMain = New System.Windows.Forms.MainMenu
        Me.lblNumOfServers = New System.Windows.Forms.Label
        Me.lblNumOfPrintDrivers = New System.Windows.Forms.Label
        Me.EventLog1 = New System.Diagnostics.EventLog
        Me.lstServers = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.PrintDriver = New System.Windows.Forms.ColumnHeader
        Me.ServerPlatform = New System.Windows.Forms.ColumnHeader
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.lblNumIMAMappings = New System.Windows.Forms.Label
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.cmdDeleteIMAMappings = New System.Windows.Forms.Button
        Me.ClientDriver = New System.Windows.Forms.ColumnHeader
        Me.ServerDriver = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.cmdEditSession = New System.Windows.Forms.Button
        Me.lblNumSessionMappings = New System.Windows.Forms.Label
        Me.ListViewSessionMappings = New System.Windows.Forms.ListView
        Me.cmdDeleteSessionMappings = New System.Windows.Forms.Button
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.rdoBoth = New System.Windows.Forms.RadioButton
        Me.rdoUPDifNativeNotThere = New System.Windows.Forms.RadioButton
        Me.rdoUPDOnly = New System.Windows.Forms.RadioButton
        Me.rdoNativeOnly = New System.Windows.Forms.RadioButton
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.cmdSaveSettings = New System.Windows.Forms.Button
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.ctxmnu2 = New System.Windows.Forms.MenuItem
        Me.ctxmnu4 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.cmdCloseDriverDetails = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtDrvVersion = New System.Windows.Forms.TextBox
        Me.txtDrvTempDir = New System.Windows.Forms.TextBox
        Me.txtDrvProvider = New System.Windows.Forms.TextBox
        Me.txtDrvOEMURL = New System.Windows.Forms.TextBox
        Me.txtDrvMonitor = New System.Windows.Forms.TextBox
        Me.txtDrvManufacturer = New System.Windows.Forms.TextBox
        Me.txtDrvHelpFile = New System.Windows.Forms.TextBox
        Me.txtDrvHardwareID = New System.Windows.Forms.TextBox
        Me.txtDrvDriver = New System.Windows.Forms.TextBox
        Me.txtDrvDatatype = New System.Windows.Forms.TextBox
        Me.txtDrvDataFile = New System.Windows.Forms.TextBox
        Me.txtDrvConfigFile = New System.Windows.Forms.TextBox
        Me.sbarLeft = New System.Windows.Forms.StatusBarPanel
        Me.sbarRight = New System.Windows.Forms.StatusBarPanel
        Me.mnuUpdateDB = New System.Windows.Forms.MenuItem
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblPlatform = New System.Windows.Forms.TextBox
        Me.cboServers = New System.Windows.Forms.ComboBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.ctxmnu5 = New System.Windows.Forms.MenuItem
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmdLegend = New System.Windows.Forms.Button
        Me.Label40 = New System.Windows.Forms.Label
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label42 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.lblFailedTimes = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.cmdTSEDrvDetailsClose = New System.Windows.Forms.Button
        Me.txtTSEConfigurationFile = New System.Windows.Forms.TextBox
        Me.txtTSEDataFile = New System.Windows.Forms.TextBox
        Me.txtTSEDriver = New System.Windows.Forms.TextBox
        Me.txtTSEMonitor = New System.Windows.Forms.TextBox
        Me.txtTSEVersion = New System.Windows.Forms.TextBox
        Me.txtDatatype = New System.Windows.Forms.TextBox
        Me.txtTSEHelpFile = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.Label4 = New System.Windows.Forms.Label
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.Label5 = New System.Windows.Forms.Label
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cbo2K3CustomDriver = New System.Windows.Forms.ComboBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.chkAllFR3Servers = New System.Windows.Forms.CheckBox
        Me.chkApplyAllServers = New System.Windows.Forms.CheckBox
        Me.cmdSaveUPDSettings = New System.Windows.Forms.Button
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.Label12 = New System.Windows.Forms.Label
        Me.lstUPDServerValues = New System.Windows.Forms.ListView
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.lblSelectedServer = New System.Windows.Forms.Label
        Me.rdoDisableUPD = New System.Windows.Forms.RadioButton
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.rdoEnableUPD = New System.Windows.Forms.RadioButton
        Me.chkUPD2 = New System.Windows.Forms.CheckBox
        Me.chkUPD1 = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.Label6 = New System.Windows.Forms.Label
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.Label39 = New System.Windows.Forms.Label
        Me.cmdStart = New System.Windows.Forms.Button
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.mnuSaveAs2K3WTSUPRN = New System.Windows.Forms.MenuItem
        Me.Label18 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.sbarLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbarRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuPCMain
        '
        Me.mnuPCMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem4, Me.mnuPCMainHelp})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPCMainFilesSaveAs, Me.MenuItem2, Me.mnuPCMainFileExit})
        Me.MenuItem1.Text = "&File"
        '
        'mnuPCMainFilesSaveAs
        '
        Me.mnuPCMainFilesSaveAs.Index = 0
        Me.mnuPCMainFilesSaveAs.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSaveIMA, Me.mnuSaveAsTSEWTSUPRN, Me.mnuSaveAs2KWTSUPRN, Me.mnuSaveAs2K3WTSUPRN})
        Me.mnuPCMainFilesSaveAs.Text = "Save &As"
        '
        'mnuSaveIMA
        '
        Me.mnuSaveIMA.Index = 0
        Me.mnuSaveIMA.Text = "IMA Printer Driver &Mappings Report..."
        '
        'mnuSaveAsTSEWTSUPRN
        '
        Me.mnuSaveAsTSEWTSUPRN.Index = 1
        Me.mnuSaveAsTSEWTSUPRN.Text = "Windows &NT 4.0 TSE WTSUPRN.INF..."
        '
        'mnuSaveAs2KWTSUPRN
        '
        Me.mnuSaveAs2KWTSUPRN.Index = 2
        Me.mnuSaveAs2KWTSUPRN.Text = "Windows &2000 WTSUPRN.INF..."
        '
        'mnuSaveAs2K3WTSUPRN
        '
        Me.mnuSaveAs2K3WTSUPRN.Index = 3
        Me.mnuSaveAs2K3WTSUPRN.Text = "Windows Server 200&3 WTSUPRN.INF..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'mnuPCMainFileExit
        '
        Me.mnuPCMainFileExit.Index = 2
        Me.mnuPCMainFileExit.Text = "E&xit"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPCMainToolsOptions, Me.mnuRemovedPrinters, Me.mnuUpdateDB, Me.MenuItem5, Me.MenuItem9})
        Me.MenuItem4.Text = "&Tools"
        '
        'mnuPCMainToolsOptions
        '
        Me.mnuPCMainToolsOptions.Index = 0
        Me.mnuPCMainToolsOptions.Text = "&Options..."
        '
        'mnuRemovedPrinters
        '
        Me.mnuRemovedPrinters.Index = 1
        Me.mnuRemovedPrinters.Text = "&Removed Printer Drivers..."
        '
        'mnuUpdateDB
        '
        Me.mnuUpdateDB.Index = 2
        Me.mnuUpdateDB.Text = "&Update Databases..."
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        Me.MenuItem5.Text = "-"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 4
        Me.MenuItem9.Text = "&Monitored MetaFrame XP Servers..."
        '
        'mnuPCMainHelp
        '
        Me.mnuPCMainHelp.Index = 2
        Me.mnuPCMainHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem15, Me.MenuItem13, Me.MenuItem6, Me.MenuItem11, Me.MenuItem12, Me.MenuItem14, Me.MenuItem16, Me.mnuPCMainHelpAbout})
        Me.mnuPCMainHelp.Text = "&Help"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 0
        Me.MenuItem15.Text = "Administrator &Guide"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 1
        Me.MenuItem13.Text = "-"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.Text = "DABCC Web Site"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 3
        Me.MenuItem11.Text = "Solutions Provider Web Site"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 4
        Me.MenuItem12.Text = "Consulting Partner Web Site"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 5
        Me.MenuItem14.Text = "Printing Support Web Site"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 6
        Me.MenuItem16.Text = "-"
        '
        'mnuPCMainHelpAbout
        '
        Me.mnuPCMainHelpAbout.Index = 7
        Me.mnuPCMainHelpAbout.Text = "&About Project Compatibility"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        ' No image resources ship with the program: every index the code uses (0 to 13)
        ' holds a blank placeholder image.
        Dim nImage As Integer
        For nImage = 0 To 13
            Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Next nImage
        '
        'StatusBar1
        '
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbarLeft, Me.sbarRight})
        Me.StatusBar1.Location = New System.Drawing.Point(0, 544)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(792, 22)
        Me.StatusBar1.TabIndex = 0
        '
        'sbarLeft
        '
        Me.sbarLeft.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbarLeft.Text = ""
        Me.sbarLeft.Width = 562
        '
        'sbarRight
        '
        Me.sbarRight.Text = ""
        Me.sbarRight.Width = 214
        '
        'lblProgressBar1
        '
        Me.lblProgressBar1.Location = New System.Drawing.Point(4, 548)
        Me.lblProgressBar1.Name = "lblProgressBar1"
        Me.lblProgressBar1.Size = New System.Drawing.Size(84, 16)
        Me.lblProgressBar1.TabIndex = 1
        Me.lblProgressBar1.Text = "Please wait..."
        Me.lblProgressBar1.Visible = False
        '
        'lblProgressBar
        '
        Me.lblProgressBar.Location = New System.Drawing.Point(92, 548)
        Me.lblProgressBar.Name = "lblProgressBar"
        Me.lblProgressBar.Size = New System.Drawing.Size(360, 16)
        Me.lblProgressBar.TabIndex = 2
        Me.lblProgressBar.Text = ""
        Me.lblProgressBar.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(460, 547)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(326, 16)
        Me.ProgressBar1.TabIndex = 3
        Me.ProgressBar1.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4})
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(776, 528)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox4, Me.GroupBox1, Me.GroupBox2, Me.GroupBox14, Me.GroupBox15, Me.GroupBox16})
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(768, 502)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Failed Printer Drivers"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox5, Me.GroupBox6})
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(768, 502)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "IMA Mappings"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox17, Me.lblNumOfPrintDrivers, Me.ListView1, Me.GroupBox12, Me.GroupBox13, Me.Panel1, Me.GroupBox9})
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(768, 502)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Printer Drivers"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox7, Me.GroupBox10})
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(768, 502)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Universal Print Driver"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label37, Me.TreeView1})
        Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(272, 432)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Failed Printer Drivers"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(8, 18)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(256, 16)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "Farm and failed printer drivers found:"
        '
        'TreeView1
        '
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(8, 36)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(256, 388)
        Me.TreeView1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label3, Me.lblFailedPrinter, Me.Label4, Me.lblPlatform, Me.Label6, Me.lblConfiguredDriver, Me.lblFailedTimes})
        Me.GroupBox1.Location = New System.Drawing.Point(288, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(472, 124)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Failed Printer Driver Details"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Failed printer driver:"
        '
        'lblFailedPrinter
        '
        Me.lblFailedPrinter.Location = New System.Drawing.Point(136, 21)
        Me.lblFailedPrinter.Name = "lblFailedPrinter"
        Me.lblFailedPrinter.ReadOnly = True
        Me.lblFailedPrinter.Size = New System.Drawing.Size(324, 20)
        Me.lblFailedPrinter.TabIndex = 1
        Me.lblFailedPrinter.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Server platform:"
        '
        'lblPlatform
        '
        Me.lblPlatform.Location = New System.Drawing.Point(136, 49)
        Me.lblPlatform.Name = "lblPlatform"
        Me.lblPlatform.ReadOnly = True
        Me.lblPlatform.Size = New System.Drawing.Size(324, 20)
        Me.lblPlatform.TabIndex = 3
        Me.lblPlatform.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Configured driver:"
        '
        'lblConfiguredDriver
        '
        Me.lblConfiguredDriver.Location = New System.Drawing.Point(136, 77)
        Me.lblConfiguredDriver.Name = "lblConfiguredDriver"
        Me.lblConfiguredDriver.ReadOnly = True
        Me.lblConfiguredDriver.Size = New System.Drawing.Size(324, 20)
        Me.lblConfiguredDriver.TabIndex = 5
        Me.lblConfiguredDriver.Text = ""
        '
        'lblFailedTimes
        '
        Me.lblFailedTimes.Location = New System.Drawing.Point(136, 102)
        Me.lblFailedTimes.Name = "lblFailedTimes"
        Me.lblFailedTimes.Size = New System.Drawing.Size(324, 16)
        Me.lblFailedTimes.TabIndex = 6
        Me.lblFailedTimes.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioButton1, Me.lstSuggestedDriver, Me.cmdSuggestedAdd, Me.RadioButton2, Me.GroupBox3})
        Me.GroupBox2.Location = New System.Drawing.Point(288, 138)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(472, 250)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Map the Failed Printer Driver"
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(12, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(340, 20)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "Use a suggested compatible printer driver"
        '
        'lstSuggestedDriver
        '
        Me.lstSuggestedDriver.Location = New System.Drawing.Point(28, 42)
        Me.lstSuggestedDriver.Name = "lstSuggestedDriver"
        Me.lstSuggestedDriver.Size = New System.Drawing.Size(336, 95)
        Me.lstSuggestedDriver.TabIndex = 1
        '
        'cmdSuggestedAdd
        '
        Me.cmdSuggestedAdd.Location = New System.Drawing.Point(372, 42)
        Me.cmdSuggestedAdd.Name = "cmdSuggestedAdd"
        Me.cmdSuggestedAdd.Size = New System.Drawing.Size(88, 24)
        Me.cmdSuggestedAdd.TabIndex = 2
        Me.cmdSuggestedAdd.Text = "&Add"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(12, 142)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(340, 20)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.Text = "Use a custom printer driver"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label2, Me.cbo2KCustomDriver, Me.cboNTCustomDriver, Me.cbo2K3CustomDriver, Me.cmdAddCustom, Me.Label5, Me.Label1})
        Me.GroupBox3.Location = New System.Drawing.Point(28, 162)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(432, 82)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Custom driver:"
        '
        'cbo2KCustomDriver
        '
        Me.cbo2KCustomDriver.Location = New System.Drawing.Point(92, 12)
        Me.cbo2KCustomDriver.Name = "cbo2KCustomDriver"
        Me.cbo2KCustomDriver.Size = New System.Drawing.Size(236, 21)
        Me.cbo2KCustomDriver.TabIndex = 1
        '
        'cboNTCustomDriver
        '
        Me.cboNTCustomDriver.Location = New System.Drawing.Point(92, 12)
        Me.cboNTCustomDriver.Name = "cboNTCustomDriver"
        Me.cboNTCustomDriver.Size = New System.Drawing.Size(236, 21)
        Me.cboNTCustomDriver.TabIndex = 2
        Me.cboNTCustomDriver.Visible = False
        '
        'cbo2K3CustomDriver
        '
        Me.cbo2K3CustomDriver.Location = New System.Drawing.Point(92, 12)
        Me.cbo2K3CustomDriver.Name = "cbo2K3CustomDriver"
        Me.cbo2K3CustomDriver.Size = New System.Drawing.Size(236, 21)
        Me.cbo2K3CustomDriver.TabIndex = 3
        Me.cbo2K3CustomDriver.Visible = False
        '
        'cmdAddCustom
        '
        Me.cmdAddCustom.Location = New System.Drawing.Point(336, 11)
        Me.cmdAddCustom.Name = "cmdAddCustom"
        Me.cmdAddCustom.Size = New System.Drawing.Size(88, 24)
        Me.cmdAddCustom.TabIndex = 4
        Me.cmdAddCustom.Text = "Add &Custom"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(416, 18)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Pick or type a printer driver for the failed driver's platform."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(416, 18)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "The mapping is added to the farm's IMA data store."
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdBack, Me.cmdNext, Me.Label41, Me.cmdRemoveFromList})
        Me.GroupBox14.Location = New System.Drawing.Point(288, 394)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(472, 48)
        Me.GroupBox14.TabIndex = 3
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Review"
        '
        'cmdBack
        '
        Me.cmdBack.Location = New System.Drawing.Point(12, 16)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(80, 24)
        Me.cmdBack.TabIndex = 0
        Me.cmdBack.Text = "< &Back"
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(100, 16)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(80, 24)
        Me.cmdNext.TabIndex = 1
        Me.cmdNext.Text = "&Next >"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(188, 20)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(148, 16)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "Move through the list."
        '
        'cmdRemoveFromList
        '
        Me.cmdRemoveFromList.Location = New System.Drawing.Point(340, 16)
        Me.cmdRemoveFromList.Name = "cmdRemoveFromList"
        Me.cmdRemoveFromList.Size = New System.Drawing.Size(120, 24)
        Me.cmdRemoveFromList.TabIndex = 3
        Me.cmdRemoveFromList.Text = "&Remove from List"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdStart, Me.Label39})
        Me.GroupBox15.Location = New System.Drawing.Point(8, 446)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(272, 50)
        Me.GroupBox15.TabIndex = 4
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Event Log Analysis"
        '
        'cmdStart
        '
        Me.cmdStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdStart.ImageIndex = 13
        Me.cmdStart.ImageList = Me.ImageList1
        Me.cmdStart.Location = New System.Drawing.Point(8, 16)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(96, 28)
        Me.cmdStart.TabIndex = 0
        Me.cmdStart.Text = "    Start"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(112, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(152, 28)
        Me.Label39.TabIndex = 1
        Me.Label39.Text = "Analyze the monitored servers' event logs."
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1, Me.Label8, Me.PictureBox2, Me.Label40, Me.PictureBox6, Me.Label43, Me.cmdLegend})
        Me.GroupBox16.Location = New System.Drawing.Point(288, 446)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(472, 50)
        Me.GroupBox16.TabIndex = 5
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Legend"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(8, 22)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(28, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 16)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Not mapped"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(108, 22)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 2
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(128, 23)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(76, 16)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "Mapped"
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(208, 22)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.TabIndex = 4
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(228, 23)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(116, 16)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = "Mapped, failed again"
        '
        'cmdLegend
        '
        Me.cmdLegend.Location = New System.Drawing.Point(348, 18)
        Me.cmdLegend.Name = "cmdLegend"
        Me.cmdLegend.Size = New System.Drawing.Size(116, 24)
        Me.cmdLegend.TabIndex = 6
        Me.cmdLegend.Text = "&Monitored Servers"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblNumIMAMappings, Me.ListView2, Me.cmdEdit, Me.cmdDeleteIMAMappings, Me.Label9})
        Me.GroupBox5.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(752, 240)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Printer Driver Mappings in the IMA Data Store"
        '
        'lblNumIMAMappings
        '
        Me.lblNumIMAMappings.Location = New System.Drawing.Point(12, 20)
        Me.lblNumIMAMappings.Name = "lblNumIMAMappings"
        Me.lblNumIMAMappings.Size = New System.Drawing.Size(632, 16)
        Me.lblNumIMAMappings.TabIndex = 0
        Me.lblNumIMAMappings.Text = ""
        '
        'ListView2
        '
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ClientDriver, Me.ServerDriver, Me.ColumnHeader2})
        Me.ListView2.FullRowSelect = True
        Me.ListView2.HideSelection = False
        Me.ListView2.Location = New System.Drawing.Point(12, 40)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(632, 188)
        Me.ListView2.TabIndex = 1
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ClientDriver
        '
        Me.ClientDriver.Text = "Client Printer Driver"
        Me.ClientDriver.Width = 260
        '
        'ServerDriver
        '
        Me.ServerDriver.Text = "Server Printer Driver"
        Me.ServerDriver.Width = 240
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Platform"
        Me.ColumnHeader2.Width = 126
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(652, 40)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(88, 24)
        Me.cmdEdit.TabIndex = 2
        Me.cmdEdit.Text = "&Edit"
        '
        'cmdDeleteIMAMappings
        '
        Me.cmdDeleteIMAMappings.Location = New System.Drawing.Point(652, 72)
        Me.cmdDeleteIMAMappings.Name = "cmdDeleteIMAMappings"
        Me.cmdDeleteIMAMappings.Size = New System.Drawing.Size(88, 24)
        Me.cmdDeleteIMAMappings.TabIndex = 3
        Me.cmdDeleteIMAMappings.Text = "&Delete"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(652, 108)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 56)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Double-click a mapping to edit it."
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblNumSessionMappings, Me.ListViewSessionMappings, Me.cmdEditSession, Me.cmdDeleteSessionMappings, Me.Label10})
        Me.GroupBox6.Location = New System.Drawing.Point(8, 254)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(752, 240)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Printer Driver Mappings Made This Session"
        '
        'lblNumSessionMappings
        '
        Me.lblNumSessionMappings.Location = New System.Drawing.Point(12, 20)
        Me.lblNumSessionMappings.Name = "lblNumSessionMappings"
        Me.lblNumSessionMappings.Size = New System.Drawing.Size(632, 16)
        Me.lblNumSessionMappings.TabIndex = 0
        Me.lblNumSessionMappings.Text = ""
        '
        'ListViewSessionMappings
        '
        Me.ListViewSessionMappings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListViewSessionMappings.FullRowSelect = True
        Me.ListViewSessionMappings.HideSelection = False
        Me.ListViewSessionMappings.Location = New System.Drawing.Point(12, 40)
        Me.ListViewSessionMappings.MultiSelect = False
        Me.ListViewSessionMappings.Name = "ListViewSessionMappings"
        Me.ListViewSessionMappings.Size = New System.Drawing.Size(632, 188)
        Me.ListViewSessionMappings.TabIndex = 1
        Me.ListViewSessionMappings.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Client Printer Driver"
        Me.ColumnHeader3.Width = 260
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Server Printer Driver"
        Me.ColumnHeader4.Width = 240
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Platform"
        Me.ColumnHeader5.Width = 126
        '
        'cmdEditSession
        '
        Me.cmdEditSession.Location = New System.Drawing.Point(652, 40)
        Me.cmdEditSession.Name = "cmdEditSession"
        Me.cmdEditSession.Size = New System.Drawing.Size(88, 24)
        Me.cmdEditSession.TabIndex = 2
        Me.cmdEditSession.Text = "E&dit"
        '
        'cmdDeleteSessionMappings
        '
        Me.cmdDeleteSessionMappings.Location = New System.Drawing.Point(652, 72)
        Me.cmdDeleteSessionMappings.Name = "cmdDeleteSessionMappings"
        Me.cmdDeleteSessionMappings.Size = New System.Drawing.Size(88, 24)
        Me.cmdDeleteSessionMappings.TabIndex = 3
        Me.cmdDeleteSessionMappings.Text = "De&lete"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(652, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 56)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Double-click a mapping to edit it."
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label44, Me.cboServers, Me.Button2, Me.Label42})
        Me.GroupBox17.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(752, 52)
        Me.GroupBox17.TabIndex = 0
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "MetaFrame XP Server"
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(12, 22)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(48, 16)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "Server:"
        '
        'cboServers
        '
        Me.cboServers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboServers.Location = New System.Drawing.Point(64, 19)
        Me.cboServers.Name = "cboServers"
        Me.cboServers.Size = New System.Drawing.Size(260, 21)
        Me.cboServers.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(332, 18)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 24)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Re&fresh"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(424, 16)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(320, 30)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = "All Servers lists the farm's printer drivers; a server name lists the drivers on that server."
        '
        'lblNumOfPrintDrivers
        '
        Me.lblNumOfPrintDrivers.Location = New System.Drawing.Point(8, 62)
        Me.lblNumOfPrintDrivers.Name = "lblNumOfPrintDrivers"
        Me.lblNumOfPrintDrivers.Size = New System.Drawing.Size(500, 16)
        Me.lblNumOfPrintDrivers.TabIndex = 1
        Me.lblNumOfPrintDrivers.Text = ""
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.PrintDriver, Me.ServerPlatform})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(8, 80)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(500, 414)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 2
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'PrintDriver
        '
        Me.PrintDriver.Text = "Printer Driver"
        Me.PrintDriver.Width = 330
        '
        'ServerPlatform
        '
        Me.ServerPlatform.Text = "Platform"
        Me.ServerPlatform.Width = 150
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label22, Me.txtDrvDriver, Me.Label23, Me.txtDrvConfigFile, Me.Label24, Me.txtDrvDataFile, Me.Label25, Me.txtDrvHelpFile, Me.Label26, Me.txtDrvDatatype, Me.Label29, Me.txtDrvMonitor, Me.Label31, Me.txtDrvVersion, Me.Label32, Me.txtDrvManufacturer, Me.Label33, Me.txtDrvProvider, Me.Label34, Me.txtDrvHardwareID, Me.Label35, Me.txtDrvOEMURL, Me.Label36, Me.txtDrvTempDir, Me.cmdCloseDriverDetails})
        Me.GroupBox12.Location = New System.Drawing.Point(8, 62)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(500, 432)
        Me.GroupBox12.TabIndex = 3
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Printer Driver Details"
        Me.GroupBox12.Visible = False
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(12, 27)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(108, 16)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Driver:"
        '
        'txtDrvDriver
        '
        Me.txtDrvDriver.Location = New System.Drawing.Point(124, 24)
        Me.txtDrvDriver.Name = "txtDrvDriver"
        Me.txtDrvDriver.ReadOnly = True
        Me.txtDrvDriver.Size = New System.Drawing.Size(364, 20)
        Me.txtDrvDriver.TabIndex = 1
        Me.txtDrvDriver.Text = ""
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(12, 57)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(108, 16)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Configuration file:"
        '
        'txtDrvConfigFile
        '
        Me.txtDrvConfigFile.Location = New System.Drawing.Point(124, 54)
        Me.txtDrvConfigFile.Name = "txtDrvConfigFile"
        Me.txtDrvConfigFile.ReadOnly = True
        Me.txtDrvConfigFile.Size = New System.Drawing.Size(364, 20)
        Me.txtDrvConfigFile.TabIndex = 3
        Me.txtDrvConfigFile.Text = ""
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(12, 87)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(108, 16)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Data file:"
        '
        'txtDrvDataFile
        '
        Me.txtDrvDataFile.Location = New System.Drawing.Point(124, 84)
        Me.txtDrvDataFile.Name = "txtDrvDataFile"
        Me.txtDrvDataFile.ReadOnly = True
        Me.txtDrvDataFile.Size = New System.Drawing.Size(364, 20)
        Me.txtDrvDataFile.TabIndex = 5
        Me.txtDrvDataFile.Text = ""
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(12, 117)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(108, 16)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "Help file:"
        '
        'txtDrvHelpFile
        '
        Me.txtDrvHelpFile.Location = New System.Drawing.Point(124, 114)
        Me.txtDrvHelpFile.Name = "txtDrvHelpFile"
        Me.txtDrvHelpFile.ReadOnly = True
        Me.txtDrvHelpFile.Size = New System.Drawing.Size(364, 20)
        Me.txtDrvHelpFile.TabIndex = 7
        Me.txtDrvHelpFile.Text = ""
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(12, 147)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(108, 16)
        Me.Label26.TabIndex = 8
        Me.Label26.Text = "Datatype:"
        '
        'txtDrvDatatype
        '
        Me.txtDrvDatatype.Location = New System.Drawing.Point(124, 144)
        Me.txtDrvDatatype.Name = "txtDrvDatatype"
        Me.txtDrvDatatype.ReadOnly = True
        Me.txtDrvDatatype.Size = New System.Drawing.Size(364, 20)
        Me.txtDrvDatatype.TabIndex = 9
        Me.txtDrvDatatype.Text = ""
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(12, 177)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(108, 16)
        Me.Label29.TabIndex = 10
        Me.Label29.Text = "Monitor:"
        '
        'txtDrvMonitor
        '
        Me.txtDrvMonitor.Location = New System.Drawing.Point(124, 174)
        Me.txtDrvMonitor.Name = "txtDrvMonitor"
        Me.txtDrvMonitor.ReadOnly = True
        Me.txtDrvMonitor.Size = New System.Drawing.Size(364, 20)
        Me.txtDrvMonitor.TabIndex = 11
        Me.txtDrvMonitor.Text = ""
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(12, 207)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(108, 16)
        Me.Label31.TabIndex = 12
        Me.Label31.Text = "Version:"
        '
        'txtDrvVersion
        '
        Me.txtDrvVersion.Location = New System.Drawing.Point(124, 204)
        Me.txtDrvVersion.Name = "txtDrvVersion"
        Me.txtDrvVersion.ReadOnly = True
        Me.txtDrvVersion.Size = New System.Drawing.Size(364, 20)
        Me.txtDrvVersion.TabIndex = 13
        Me.txtDrvVersion.Text = ""
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(12, 237)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(108, 16)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "Manufacturer:"
        '
        'txtDrvManufacturer
        '
        Me.txtDrvManufacturer.Location = New System.Drawing.Point(124, 234)
        Me.txtDrvManufacturer.Name = "txtDrvManufacturer"
        Me.txtDrvManufacturer.ReadOnly = True
        Me.txtDrvManufacturer.Size = New System.Drawing.Size(364, 20)
        Me.txtDrvManufacturer.TabIndex = 15
        Me.txtDrvManufacturer.Text = ""
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(12, 267)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(108, 16)
        Me.Label33.TabIndex = 16
        Me.Label33.Text = "Provider:"
        '
        'txtDrvProvider
        '
        Me.txtDrvProvider.Location = New System.Drawing.Point(124, 264)
        Me.txtDrvProvider.Name = "txtDrvProvider"
        Me.txtDrvProvider.ReadOnly = True
        Me.txtDrvProvider.Size = New System.Drawing.Size(364, 20)
        Me.txtDrvProvider.TabIndex = 17
        Me.txtDrvProvider.Text = ""
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(12, 297)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(108, 16)
        Me.Label34.TabIndex = 18
        Me.Label34.Text = "Hardware ID:"
        '
        'txtDrvHardwareID
        '
        Me.txtDrvHardwareID.Location = New System.Drawing.Point(124, 294)
        Me.txtDrvHardwareID.Name = "txtDrvHardwareID"
        Me.txtDrvHardwareID.ReadOnly = True
        Me.txtDrvHardwareID.Size = New System.Drawing.Size(364, 20)
        Me.txtDrvHardwareID.TabIndex = 19
        Me.txtDrvHardwareID.Text = ""
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(12, 327)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(108, 16)
        Me.Label35.TabIndex = 20
        Me.Label35.Text = "OEM URL:"
        '
        'txtDrvOEMURL
        '
        Me.txtDrvOEMURL.Location = New System.Drawing.Point(124, 324)
        Me.txtDrvOEMURL.Name = "txtDrvOEMURL"
        Me.txtDrvOEMURL.ReadOnly = True
        Me.txtDrvOEMURL.Size = New System.Drawing.Size(364, 20)
        Me.txtDrvOEMURL.TabIndex = 21
        Me.txtDrvOEMURL.Text = ""
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(12, 357)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(108, 16)
        Me.Label36.TabIndex = 22
        Me.Label36.Text = "Temp directory:"
        '
        'txtDrvTempDir
        '
        Me.txtDrvTempDir.Location = New System.Drawing.Point(124, 354)
        Me.txtDrvTempDir.Name = "txtDrvTempDir"
        Me.txtDrvTempDir.ReadOnly = True
        Me.txtDrvTempDir.Size = New System.Drawing.Size(364, 20)
        Me.txtDrvTempDir.TabIndex = 23
        Me.txtDrvTempDir.Text = ""
        '
        'cmdCloseDriverDetails
        '
        Me.cmdCloseDriverDetails.Location = New System.Drawing.Point(400, 396)
        Me.cmdCloseDriverDetails.Name = "cmdCloseDriverDetails"
        Me.cmdCloseDriverDetails.Size = New System.Drawing.Size(88, 24)
        Me.cmdCloseDriverDetails.TabIndex = 24
        Me.cmdCloseDriverDetails.Text = "&Close"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label45, Me.txtTSEDriver, Me.Label46, Me.txtTSEConfigurationFile, Me.Label47, Me.txtTSEDataFile, Me.Label49, Me.txtTSEHelpFile, Me.Label53, Me.txtDatatype, Me.Label55, Me.txtTSEMonitor, Me.Label56, Me.txtTSEVersion, Me.cmdTSEDrvDetailsClose})
        Me.GroupBox13.Location = New System.Drawing.Point(8, 62)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(500, 432)
        Me.GroupBox13.TabIndex = 4
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Printer Driver Details"
        Me.GroupBox13.Visible = False
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(12, 27)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(108, 16)
        Me.Label45.TabIndex = 0
        Me.Label45.Text = "Driver:"
        '
        'txtTSEDriver
        '
        Me.txtTSEDriver.Location = New System.Drawing.Point(124, 24)
        Me.txtTSEDriver.Name = "txtTSEDriver"
        Me.txtTSEDriver.ReadOnly = True
        Me.txtTSEDriver.Size = New System.Drawing.Size(364, 20)
        Me.txtTSEDriver.TabIndex = 1
        Me.txtTSEDriver.Text = ""
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(12, 57)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(108, 16)
        Me.Label46.TabIndex = 2
        Me.Label46.Text = "Configuration file:"
        '
        'txtTSEConfigurationFile
        '
        Me.txtTSEConfigurationFile.Location = New System.Drawing.Point(124, 54)
        Me.txtTSEConfigurationFile.Name = "txtTSEConfigurationFile"
        Me.txtTSEConfigurationFile.ReadOnly = True
        Me.txtTSEConfigurationFile.Size = New System.Drawing.Size(364, 20)
        Me.txtTSEConfigurationFile.TabIndex = 3
        Me.txtTSEConfigurationFile.Text = ""
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(12, 87)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(108, 16)
        Me.Label47.TabIndex = 4
        Me.Label47.Text = "Data file:"
        '
        'txtTSEDataFile
        '
        Me.txtTSEDataFile.Location = New System.Drawing.Point(124, 84)
        Me.txtTSEDataFile.Name = "txtTSEDataFile"
        Me.txtTSEDataFile.ReadOnly = True
        Me.txtTSEDataFile.Size = New System.Drawing.Size(364, 20)
        Me.txtTSEDataFile.TabIndex = 5
        Me.txtTSEDataFile.Text = ""
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(12, 117)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(108, 16)
        Me.Label49.TabIndex = 6
        Me.Label49.Text = "Help file:"
        '
        'txtTSEHelpFile
        '
        Me.txtTSEHelpFile.Location = New System.Drawing.Point(124, 114)
        Me.txtTSEHelpFile.Name = "txtTSEHelpFile"
        Me.txtTSEHelpFile.ReadOnly = True
        Me.txtTSEHelpFile.Size = New System.Drawing.Size(364, 20)
        Me.txtTSEHelpFile.TabIndex = 7
        Me.txtTSEHelpFile.Text = ""
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(12, 147)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(108, 16)
        Me.Label53.TabIndex = 8
        Me.Label53.Text = "Datatype:"
        '
        'txtDatatype
        '
        Me.txtDatatype.Location = New System.Drawing.Point(124, 144)
        Me.txtDatatype.Name = "txtDatatype"
        Me.txtDatatype.ReadOnly = True
        Me.txtDatatype.Size = New System.Drawing.Size(364, 20)
        Me.txtDatatype.TabIndex = 9
        Me.txtDatatype.Text = ""
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(12, 177)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(108, 16)
        Me.Label55.TabIndex = 10
        Me.Label55.Text = "Monitor:"
        '
        'txtTSEMonitor
        '
        Me.txtTSEMonitor.Location = New System.Drawing.Point(124, 174)
        Me.txtTSEMonitor.Name = "txtTSEMonitor"
        Me.txtTSEMonitor.ReadOnly = True
        Me.txtTSEMonitor.Size = New System.Drawing.Size(364, 20)
        Me.txtTSEMonitor.TabIndex = 11
        Me.txtTSEMonitor.Text = ""
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(12, 207)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(108, 16)
        Me.Label56.TabIndex = 12
        Me.Label56.Text = "Version:"
        '
        'txtTSEVersion
        '
        Me.txtTSEVersion.Location = New System.Drawing.Point(124, 204)
        Me.txtTSEVersion.Name = "txtTSEVersion"
        Me.txtTSEVersion.ReadOnly = True
        Me.txtTSEVersion.Size = New System.Drawing.Size(364, 20)
        Me.txtTSEVersion.TabIndex = 13
        Me.txtTSEVersion.Text = ""
        '
        'cmdTSEDrvDetailsClose
        '
        Me.cmdTSEDrvDetailsClose.Location = New System.Drawing.Point(400, 396)
        Me.cmdTSEDrvDetailsClose.Name = "cmdTSEDrvDetailsClose"
        Me.cmdTSEDrvDetailsClose.Size = New System.Drawing.Size(88, 24)
        Me.cmdTSEDrvDetailsClose.TabIndex = 14
        Me.cmdTSEDrvDetailsClose.Text = "C&lose"
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label38, Me.lstServers, Me.lblNumOfServers, Me.Label27})
        Me.Panel1.Location = New System.Drawing.Point(516, 62)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(244, 432)
        Me.Panel1.TabIndex = 5
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(0, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(244, 16)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "Servers that hold the selected driver:"
        '
        'lstServers
        '
        Me.lstServers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lstServers.FullRowSelect = True
        Me.lstServers.HideSelection = False
        Me.lstServers.Location = New System.Drawing.Point(0, 18)
        Me.lstServers.MultiSelect = False
        Me.lstServers.Name = "lstServers"
        Me.lstServers.Size = New System.Drawing.Size(244, 344)
        Me.lstServers.TabIndex = 1
        Me.lstServers.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Server"
        Me.ColumnHeader1.Width = 220
        '
        'lblNumOfServers
        '
        Me.lblNumOfServers.Location = New System.Drawing.Point(0, 368)
        Me.lblNumOfServers.Name = "lblNumOfServers"
        Me.lblNumOfServers.Size = New System.Drawing.Size(244, 16)
        Me.lblNumOfServers.TabIndex = 2
        Me.lblNumOfServers.Text = ""
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(0, 390)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(244, 40)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Right-click a server for the driver's details, to add a mapping, or to view the server's drivers."
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label16, Me.PictureBox5, Me.Label19, Me.PictureBox7, Me.Label20, Me.Label28, Me.Label30, Me.Label21})
        Me.GroupBox9.Location = New System.Drawing.Point(516, 62)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(244, 432)
        Me.GroupBox9.TabIndex = 6
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Legend"
        Me.GroupBox9.Visible = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(12, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(220, 16)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Icons in the driver list:"
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(12, 46)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(34, 46)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(198, 16)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Windows 2000 driver from Microsoft"
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(12, 70)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox7.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(34, 70)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(198, 16)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Windows 2000 driver from another provider"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(12, 100)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(220, 30)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "Version-3 drivers: Windows 2000 and Windows Server 2003."
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(12, 134)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(220, 30)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "Version-2 drivers: Windows NT 4.0, TSE."
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(12, 172)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(220, 44)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "Right-click a driver for its details or to add a mapping."
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label14, Me.PictureBox3, Me.rdoNativeOnly, Me.rdoUPDOnly, Me.rdoUPDifNativeNotThere, Me.rdoBoth, Me.Label15, Me.Label18, Me.cmdSaveSettings})
        Me.GroupBox7.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(752, 150)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Farm Client Printer Driver Policy"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(12, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(728, 16)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Drivers the farm uses to auto-create client printers:"
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(12, 40)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.TabIndex = 1
        '
        'rdoNativeOnly
        '
        Me.rdoNativeOnly.Location = New System.Drawing.Point(56, 38)
        Me.rdoNativeOnly.Name = "rdoNativeOnly"
        Me.rdoNativeOnly.Size = New System.Drawing.Size(330, 20)
        Me.rdoNativeOnly.TabIndex = 2
        Me.rdoNativeOnly.Text = "Native drivers only"
        '
        'rdoUPDOnly
        '
        Me.rdoUPDOnly.Location = New System.Drawing.Point(56, 60)
        Me.rdoUPDOnly.Name = "rdoUPDOnly"
        Me.rdoUPDOnly.Size = New System.Drawing.Size(330, 20)
        Me.rdoUPDOnly.TabIndex = 3
        Me.rdoUPDOnly.Text = "The Universal Print Driver only"
        '
        'rdoUPDifNativeNotThere
        '
        Me.rdoUPDifNativeNotThere.Location = New System.Drawing.Point(56, 82)
        Me.rdoUPDifNativeNotThere.Name = "rdoUPDifNativeNotThere"
        Me.rdoUPDifNativeNotThere.Size = New System.Drawing.Size(330, 20)
        Me.rdoUPDifNativeNotThere.TabIndex = 4
        Me.rdoUPDifNativeNotThere.Text = "The Universal Print Driver if the native driver is not available"
        '
        'rdoBoth
        '
        Me.rdoBoth.Location = New System.Drawing.Point(56, 104)
        Me.rdoBoth.Name = "rdoBoth"
        Me.rdoBoth.Size = New System.Drawing.Size(330, 20)
        Me.rdoBoth.TabIndex = 5
        Me.rdoBoth.Text = "Both native drivers and the Universal Print Driver"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(400, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(340, 32)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "This policy applies to every server in the farm."
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(400, 76)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(232, 30)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "Click Save Settings to store it in the farm."
        '
        'cmdSaveSettings
        '
        Me.cmdSaveSettings.Location = New System.Drawing.Point(640, 112)
        Me.cmdSaveSettings.Name = "cmdSaveSettings"
        Me.cmdSaveSettings.Size = New System.Drawing.Size(100, 26)
        Me.cmdSaveSettings.TabIndex = 8
        Me.cmdSaveSettings.Text = "&Save Settings"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label11, Me.lstUPDServerValues, Me.Button1, Me.LinkLabel6, Me.GroupBox8})
        Me.GroupBox10.Location = New System.Drawing.Point(8, 164)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(752, 330)
        Me.GroupBox10.TabIndex = 1
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Server Universal Print Driver Settings"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(480, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Windows 2000 and Windows Server 2003 servers in the farm:"
        '
        'lstUPDServerValues
        '
        Me.lstUPDServerValues.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lstUPDServerValues.FullRowSelect = True
        Me.lstUPDServerValues.HideSelection = False
        Me.lstUPDServerValues.Location = New System.Drawing.Point(12, 38)
        Me.lstUPDServerValues.MultiSelect = False
        Me.lstUPDServerValues.Name = "lstUPDServerValues"
        Me.lstUPDServerValues.Size = New System.Drawing.Size(480, 250)
        Me.lstUPDServerValues.TabIndex = 1
        Me.lstUPDServerValues.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Server"
        Me.ColumnHeader6.Width = 110
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Platform"
        Me.ColumnHeader7.Width = 120
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Feature Release"
        Me.ColumnHeader8.Width = 104
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "UPD Setting"
        Me.ColumnHeader9.Width = 142
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 296)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 24)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "&Refresh"
        '
        'LinkLabel6
        '
        Me.LinkLabel6.Location = New System.Drawing.Point(112, 300)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(380, 16)
        Me.LinkLabel6.TabIndex = 3
        Me.LinkLabel6.Text = "More about the Universal Print Driver settings"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox4, Me.Label12, Me.lblSelectedServer, Me.GroupBox11, Me.Label17, Me.chkApplyAllServers, Me.chkAllFR3Servers, Me.cmdSaveUPDSettings})
        Me.GroupBox8.Location = New System.Drawing.Point(500, 12)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(240, 310)
        Me.GroupBox8.TabIndex = 4
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Selected Server"
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(10, 20)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(50, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(182, 16)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Settings for:"
        '
        'lblSelectedServer
        '
        Me.lblSelectedServer.Location = New System.Drawing.Point(50, 34)
        Me.lblSelectedServer.Name = "lblSelectedServer"
        Me.lblSelectedServer.Size = New System.Drawing.Size(182, 32)
        Me.lblSelectedServer.TabIndex = 2
        Me.lblSelectedServer.Text = ""
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.AddRange(New System.Windows.Forms.Control() {Me.rdoEnableUPD, Me.chkUPD1, Me.Label7, Me.chkUPD2, Me.Label13, Me.rdoDisableUPD})
        Me.GroupBox11.Location = New System.Drawing.Point(10, 70)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(220, 146)
        Me.GroupBox11.TabIndex = 3
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Universal Print Driver"
        '
        'rdoEnableUPD
        '
        Me.rdoEnableUPD.Enabled = False
        Me.rdoEnableUPD.Location = New System.Drawing.Point(10, 18)
        Me.rdoEnableUPD.Name = "rdoEnableUPD"
        Me.rdoEnableUPD.Size = New System.Drawing.Size(204, 20)
        Me.rdoEnableUPD.TabIndex = 0
        Me.rdoEnableUPD.Text = "Enable the Universal Print Driver"
        '
        'chkUPD1
        '
        Me.chkUPD1.Enabled = False
        Me.chkUPD1.Location = New System.Drawing.Point(28, 40)
        Me.chkUPD1.Name = "chkUPD1"
        Me.chkUPD1.Size = New System.Drawing.Size(180, 20)
        Me.chkUPD1.TabIndex = 1
        Me.chkUPD1.Text = "UPD1"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(46, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(168, 14)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "PCL4 driver"
        '
        'chkUPD2
        '
        Me.chkUPD2.Enabled = False
        Me.chkUPD2.Location = New System.Drawing.Point(28, 76)
        Me.chkUPD2.Name = "chkUPD2"
        Me.chkUPD2.Size = New System.Drawing.Size(180, 20)
        Me.chkUPD2.TabIndex = 3
        Me.chkUPD2.Text = "UPD2"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(46, 96)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(168, 14)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "PCL5c driver, Feature Release 3 only"
        '
        'rdoDisableUPD
        '
        Me.rdoDisableUPD.Enabled = False
        Me.rdoDisableUPD.Location = New System.Drawing.Point(10, 118)
        Me.rdoDisableUPD.Name = "rdoDisableUPD"
        Me.rdoDisableUPD.Size = New System.Drawing.Size(204, 20)
        Me.rdoDisableUPD.TabIndex = 5
        Me.rdoDisableUPD.Text = "Disable the Universal Print Driver"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(10, 222)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(220, 16)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "Apply the settings to:"
        '
        'chkApplyAllServers
        '
        Me.chkApplyAllServers.Location = New System.Drawing.Point(10, 238)
        Me.chkApplyAllServers.Name = "chkApplyAllServers"
        Me.chkApplyAllServers.Size = New System.Drawing.Size(220, 20)
        Me.chkApplyAllServers.TabIndex = 5
        Me.chkApplyAllServers.Text = "All Feature Release 1 and 2 servers"
        '
        'chkAllFR3Servers
        '
        Me.chkAllFR3Servers.Location = New System.Drawing.Point(10, 258)
        Me.chkAllFR3Servers.Name = "chkAllFR3Servers"
        Me.chkAllFR3Servers.Size = New System.Drawing.Size(220, 20)
        Me.chkAllFR3Servers.TabIndex = 6
        Me.chkAllFR3Servers.Text = "All Feature Release 3 servers"
        '
        'cmdSaveUPDSettings
        '
        Me.cmdSaveUPDSettings.Enabled = False
        Me.cmdSaveUPDSettings.Location = New System.Drawing.Point(110, 280)
        Me.cmdSaveUPDSettings.Name = "cmdSaveUPDSettings"
        Me.cmdSaveUPDSettings.Size = New System.Drawing.Size(120, 24)
        Me.cmdSaveUPDSettings.TabIndex = 7
        Me.cmdSaveUPDSettings.Text = "Save &UPD Settings"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctxmnu2, Me.ctxmnu4, Me.MenuItem3, Me.ctxmnu5})
        '
        'ctxmnu2
        '
        Me.ctxmnu2.Index = 0
        Me.ctxmnu2.Text = "View Printer Driver &Details"
        '
        'ctxmnu4
        '
        Me.ctxmnu4.Index = 1
        Me.ctxmnu4.Text = "&Add Printer Driver Mapping..."
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "-"
        '
        'ctxmnu5
        '
        Me.ctxmnu5.Index = 3
        Me.ctxmnu5.Text = "&View All of the Server's Printer Drivers"
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem8, Me.MenuItem7, Me.MenuItem10})
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 0
        Me.MenuItem8.Text = "View Printer Driver &Details"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 1
        Me.MenuItem7.Text = "-"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 2
        Me.MenuItem10.Text = "&Add Printer Driver Mapping..."
        '
        'EventLog1
        '
        Me.EventLog1.Log = "System"
        Me.EventLog1.SynchronizingObject = Me
        '
        'SaveFileDialog1
        '
        '
        'frmPCMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblProgressBar1, Me.lblProgressBar, Me.ProgressBar1, Me.TabControl1, Me.StatusBar1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Menu = Me.mnuPCMain
        Me.Name = "frmPCMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Project Compatibility"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.sbarLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbarRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
