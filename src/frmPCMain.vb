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

#End Region

End Class
