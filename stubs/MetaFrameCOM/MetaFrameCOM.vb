' Stand-in for the MetaFrame COM library (MetaFrameCOM): the COM API of a MetaFrame XP server farm,
' its data store, servers, printer drivers and policy. These machines have no farm, so the farm is
' one XML file, MetaFrameFarm.xml, in the program folder (Application.StartupPath). Every read loads
' the file and every change writes it back. A missing file, or a server the file does not hold,
' throws as an unreachable farm or server does.

Namespace MetaFrameCOM

    Public Enum MetaFrameObjectType
        MetaFrameWinFarmObject = 1
        MetaFrameWinSrvObject = 2
    End Enum

    ' The codes the program stores and compares as "1", "2" and "3".
    Public Enum MetaFrameDriverPlatform
        metaFramePlatformWin2000 = 1
        metaFramePlatformWinNT = 2
        metaFramePlatformWin2003 = 3
    End Enum

    ' The numbers cmdSaveSettings writes to ACCPDriver.
    Public Enum MetaFrameACCPDriverClass
        mfACCP_NativeOnly = 1
        mfACCP_UniversalOnly = 2
        mfACCP_UniversalIfNativeNotPresent = 3
        mfACCP_NativeAndUniversal = 4
    End Enum

    Public Interface IMetaFrameFarm3
        Sub Initialize(ByVal ObjectType As MetaFrameObjectType)
        ReadOnly Property WinFarmObject() As Object
        ReadOnly Property Drivers() As ICollection
    End Interface

    Public Interface IMetaFrameWinFarm3
        ReadOnly Property PrinterDriverMappings() As IEnumerable
        Property ACCPDriver() As MetaFrameACCPDriverClass
    End Interface

    Public Interface IMetaFrameServer
        Sub Initialize(ByVal ObjectType As MetaFrameObjectType, ByVal ServerName As String)
        ReadOnly Property ServerName() As String
        ReadOnly Property WinServerObject() As Object
        ReadOnly Property WinServerObject2() As Object
    End Interface

    Public Interface IMetaFrameServer3
        ReadOnly Property PrinterDrivers() As ICollection
    End Interface

    Public Interface IMetaFramePrinterDriver
        ReadOnly Property DriverName() As String
        ReadOnly Property DriverPlatform() As MetaFrameDriverPlatform
    End Interface

    Public Interface IMetaFramePrinterDriverMapping
        Property ClientDriverName() As String
        Property ServerDriverName() As String
        Property ServerDriverPlatform() As MetaFrameDriverPlatform
        Sub Save()
        Sub Delete()
    End Interface

    ''' <summary>
    ''' The farm. It is its own Windows farm object, so WinFarmObject hands back the same object for
    ''' both IMetaFrameFarm3 and IMetaFrameWinFarm3.
    ''' </summary>
    Public Class MetaFrameFarm
        Implements IMetaFrameFarm3, IMetaFrameWinFarm3

        ''' <summary>
        ''' ObjectType is ignored in this stub, which only checks that the farm file exists and is
        ''' well-formed XML. The MetaFrame COM farm object is initialized for the object type it is
        ''' given.
        ''' </summary>
        Public Sub Initialize(ByVal ObjectType As MetaFrameObjectType) Implements IMetaFrameFarm3.Initialize
            FarmFile.Load()
        End Sub

        Public ReadOnly Property FarmName() As String
            Get
                Return FarmFile.Load().DocumentElement.GetAttribute("Name")
            End Get
        End Property

        Public ReadOnly Property Servers() As ICollection
            Get
                Dim list As New ArrayList
                For Each node As XmlElement In FarmFile.Load().DocumentElement.SelectNodes("Server")
                    list.Add(New MetaFrameServer(node.GetAttribute("Name")))
                Next
                Return list
            End Get
        End Property

        Public ReadOnly Property WinFarmObject() As Object Implements IMetaFrameFarm3.WinFarmObject
            Get
                Return Me
            End Get
        End Property

        ''' <summary>Every driver name and platform installed on any server, each once.</summary>
        Public ReadOnly Property Drivers() As ICollection Implements IMetaFrameFarm3.Drivers
            Get
                Dim list As New ArrayList
                Dim seen As New Hashtable(StringComparer.OrdinalIgnoreCase)
                For Each node As XmlElement In FarmFile.Load().DocumentElement.SelectNodes("Server/Driver")
                    Dim key As String = node.GetAttribute("Platform") & "|" & node.GetAttribute("Name")
                    If Not seen.ContainsKey(key) Then
                        seen.Add(key, Nothing)
                        list.Add(New PrinterDriver(node))
                    End If
                Next
                Return list
            End Get
        End Property

        Public ReadOnly Property PrinterDriverMappings() As IEnumerable Implements IMetaFrameWinFarm3.PrinterDriverMappings
            Get
                Dim list As New ArrayList
                For Each node As XmlElement In FarmFile.Load().DocumentElement.SelectNodes("Mapping")
                    Dim mapping As New MetaFramePrinterDriverMapping
                    mapping.ClientDriverName = node.GetAttribute("ClientDriver")
                    mapping.ServerDriverName = node.GetAttribute("ServerDriver")
                    mapping.ServerDriverPlatform = CType(CInt(node.GetAttribute("Platform")), MetaFrameDriverPlatform)
                    list.Add(mapping)
                Next
                Return list
            End Get
        End Property

        Public Property ACCPDriver() As MetaFrameACCPDriverClass Implements IMetaFrameWinFarm3.ACCPDriver
            Get
                Return CType(CInt(FarmFile.Load().DocumentElement.GetAttribute("ACCPDriver")), MetaFrameACCPDriverClass)
            End Get
            Set(ByVal Value As MetaFrameACCPDriverClass)
                Dim doc As XmlDocument = FarmFile.Load()
                doc.DocumentElement.SetAttribute("ACCPDriver", CStr(CInt(Value)))
                FarmFile.Save(doc)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A server of the farm, found by name. It is its own Windows server object, so WinServerObject
    ''' and WinServerObject2 hand back the same object.
    ''' </summary>
    Public Class MetaFrameServer
        Implements IMetaFrameServer, IMetaFrameServer3

        Private m_ServerName As String

        Public Sub New()
        End Sub

        Friend Sub New(ByVal ServerName As String)
            m_ServerName = ServerName
        End Sub

        ''' <summary>
        ''' ObjectType is ignored in this stub as well. The call only checks that the file holds a
        ''' Server element with this name, compared ignoring case, before the name is kept.
        ''' </summary>
        Public Sub Initialize(ByVal ObjectType As MetaFrameObjectType, ByVal ServerName As String) Implements IMetaFrameServer.Initialize
            FarmFile.FindServer(FarmFile.Load(), ServerName)
            m_ServerName = ServerName
        End Sub

        Public ReadOnly Property ServerName() As String Implements IMetaFrameServer.ServerName
            Get
                Return m_ServerName
            End Get
        End Property

        Public ReadOnly Property WinServerObject() As Object Implements IMetaFrameServer.WinServerObject
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property WinServerObject2() As Object Implements IMetaFrameServer.WinServerObject2
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property WinNTVerMajor() As Integer
            Get
                Return CInt(ServerNode().GetAttribute("WinNTVerMajor"))
            End Get
        End Property

        Public ReadOnly Property WinNTVerMinor() As Integer
            Get
                Return CInt(ServerNode().GetAttribute("WinNTVerMinor"))
            End Get
        End Property

        Public ReadOnly Property FeatureReleaseLevel() As Integer
            Get
                Return CInt(ServerNode().GetAttribute("FeatureReleaseLevel"))
            End Get
        End Property

        Public ReadOnly Property PrinterDrivers() As ICollection Implements IMetaFrameServer3.PrinterDrivers
            Get
                Dim list As New ArrayList
                For Each node As XmlElement In ServerNode().SelectNodes("Driver")
                    list.Add(New PrinterDriver(node))
                Next
                Return list
            End Get
        End Property

        Private Function ServerNode() As XmlElement
            Return FarmFile.FindServer(FarmFile.Load(), m_ServerName)
        End Function
    End Class

    ''' <summary>
    ''' A printer driver mapping. Save adds it to the farm; Delete removes the stored mapping that has
    ''' this object's client driver, server driver and platform as they are now.
    ''' </summary>
    Public Class MetaFramePrinterDriverMapping
        Implements IMetaFramePrinterDriverMapping

        Public Property ClientDriverName() As String Implements IMetaFramePrinterDriverMapping.ClientDriverName
        Public Property ServerDriverName() As String Implements IMetaFramePrinterDriverMapping.ServerDriverName
        Public Property ServerDriverPlatform() As MetaFrameDriverPlatform Implements IMetaFramePrinterDriverMapping.ServerDriverPlatform

        Public Sub Save() Implements IMetaFramePrinterDriverMapping.Save
            Dim doc As XmlDocument = FarmFile.Load()
            Dim node As XmlElement = doc.CreateElement("Mapping")
            node.SetAttribute("ClientDriver", ClientDriverName)
            node.SetAttribute("ServerDriver", ServerDriverName)
            node.SetAttribute("Platform", CStr(CInt(ServerDriverPlatform)))
            doc.DocumentElement.AppendChild(node)
            FarmFile.Save(doc)
        End Sub

        Public Sub Delete() Implements IMetaFramePrinterDriverMapping.Delete
            Dim doc As XmlDocument = FarmFile.Load()
            For Each node As XmlElement In doc.DocumentElement.SelectNodes("Mapping")
                If node.GetAttribute("ClientDriver") = ClientDriverName _
                    AndAlso node.GetAttribute("ServerDriver") = ServerDriverName _
                    AndAlso CInt(node.GetAttribute("Platform")) = CInt(ServerDriverPlatform) Then
                    doc.DocumentElement.RemoveChild(node)
                    FarmFile.Save(doc)
                    Exit For
                End If
            Next
        End Sub
    End Class

    ''' <summary>A printer driver installed on a server, read from its Driver element.</summary>
    Friend Class PrinterDriver
        Implements IMetaFramePrinterDriver

        Private ReadOnly m_Name As String
        Private ReadOnly m_Platform As MetaFrameDriverPlatform

        Friend Sub New(ByVal node As XmlElement)
            m_Name = node.GetAttribute("Name")
            m_Platform = CType(CInt(node.GetAttribute("Platform")), MetaFrameDriverPlatform)
        End Sub

        Public ReadOnly Property DriverName() As String Implements IMetaFramePrinterDriver.DriverName
            Get
                Return m_Name
            End Get
        End Property

        Public ReadOnly Property DriverPlatform() As MetaFrameDriverPlatform Implements IMetaFramePrinterDriver.DriverPlatform
            Get
                Return m_Platform
            End Get
        End Property
    End Class

    ''' <summary>The farm file, MetaFrameFarm.xml in the program folder.</summary>
    Friend Module FarmFile

        Private ReadOnly Property Path() As String
            Get
                Return System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "MetaFrameFarm.xml")
            End Get
        End Property

        Friend Function Load() As XmlDocument
            If Not System.IO.File.Exists(Path) Then
                Throw New COMException("The MetaFrame farm could not be contacted: " & Path & " was not found.")
            End If
            Dim doc As New XmlDocument
            doc.Load(Path)
            Return doc
        End Function

        Friend Sub Save(ByVal doc As XmlDocument)
            doc.Save(Path)
        End Sub

        Friend Function FindServer(ByVal doc As XmlDocument, ByVal ServerName As String) As XmlElement
            For Each node As XmlElement In doc.DocumentElement.SelectNodes("Server")
                If String.Equals(node.GetAttribute("Name"), ServerName, StringComparison.OrdinalIgnoreCase) Then
                    Return node
                End If
            Next
            Throw New COMException("The MetaFrame server " & ServerName & " could not be contacted: the farm holds no such server.")
        End Function
    End Module

End Namespace
