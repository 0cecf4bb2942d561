''' <summary>
''' Holds program-wide shared state as public module fields: fixed-size string tables for drivers,
''' mappings and server names, each paired with a separate count field, plus flags, file names,
''' dates and version strings. Nothing here links a count to its table, so any code that fills a
''' table has to update the matching counter itself.
''' </summary>
Module Module1
    ''' <summary>
    ''' A VB upper bound of 5000 gives 5001 slots, indexes 0 through 5000.
    ''' </summary>
    Public W2K3Drivers(5000) As String
    Public NumberOf2K3Drivers As Integer
    Public W2KDrivers(5000) As String
    Public NumberOf2KDrivers As Integer
    Public TSEDrivers(5000) As String
    Public NumberOfTSEDrivers As Integer
    Public pcUpgradeVersion As String
    Public pcUpgradeVersionNumber As String
    Public DBsUpdated As Boolean
    Public AllDBsUpdated As Boolean
    Public ServerEdit As String
    Public ClientEdit As String
    Public PlatformEdit As String
    Public PCBuildDate As String
    Public PCBuildVersion As String
    Public PCName As String
    Public FirstTimeRunUPD As Boolean
    Public FirstTimeRunIMAPrinters As Boolean
    Public FirstTimeLoadIMAPrinters As String
    Public PCDriverDBFilename2K As String
    Public PCDriverDBFilename2K3 As String
    Public PCDriverDBFilenameTSE As String
    Public DateLastRun As String
    Public MFFarmName As String
    Public NumberOfMFServers As Short
    ''' <summary>
    ''' There are 1001 slots, but the count in NumberOfMFServers is a Short.
    ''' </summary>
    Public pubMFServerName(1000) As String
    Public OptionsChanged As String
    Public NumberOfRemovedPrintDrivers As Short
    Public RemovedPrintDrivers(5000) As String
    Public IMAMappingChangeFlag As Boolean
    Public ErrorFlag As Boolean
    Public ChangeFlag As Boolean
    Public ReloadFlag As Boolean
    Public FirstTimeRun As Boolean
    Public NumberOfIMAMappings As Short
    ''' <summary>
    ''' Each row has three columns, indexes 0 through 2.
    ''' </summary>
    Public IMAMappings(5000, 2) As String
    Public NumberOfAllDrivers As Short
    ''' <summary>
    ''' Each row has seven columns, indexes 0 through 6, and WorkingDrivers has the same shape.
    ''' </summary>
    Public AllDrivers(5000, 6) As String
    Public AllMappedDrivers As Integer
    Public AllFailedDrivers As Integer
    Public NumberOfWorkingDrivers As Short
    Public WorkingDrivers(5000, 6) As String
    Public WorkingDriversIndex As Short
    Public MappingsStart As Boolean
    Public LastParseDate As String
    ''' <summary>
    ''' Each row has two columns, indexes 0 and 1.
    ''' </summary>
    Public CompatMappings2K(5000, 1) As String
    Public CompatMappings2KDate As String
    Public NumberOf2KCompatMappings As Integer
    Public CompatMappings2K3(5000, 1) As String
    Public CompatMappings2K3Date As String
    Public NumberOf2K3CompatMappings As Integer
    Public CompatMappingsTSE(5000, 1) As String
    Public CompatMappingsTSEDate As String
    Public NumberOfTSECompatMappings As Integer
    ''' <summary>
    ''' This is the only field with an explicit initializer. The others start at False, 0 or
    ''' Nothing.
    ''' </summary>
    Public PCDataFirstRecordRead As Boolean = False

End Module
