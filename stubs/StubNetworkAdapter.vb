' Stand-in for a network adapter, a device, for the tests only. Mono on Linux reports no DHCP
' server for any real adapter, so there Form2 shows an adapter's details and live speed only for
' this one, which has a gateway and a DHCP server. The caller raises BytesSent and BytesReceived
' to stand for traffic. Members that Form2 never calls throw NotImplementedException.
Public Class StubNetworkAdapter
    Inherits NetworkInterface

    Public BytesSent As Long
    Public BytesReceived As Long
    Dim adapterDescription, adapterName, adapterId As String
    Dim properties As StubProperties
    Dim mac As PhysicalAddress

    Public Sub New(description As String, name As String, id As String, gateway As IPAddress, dhcpServer As IPAddress, mac As PhysicalAddress)
        adapterDescription = description
        adapterName = name
        adapterId = id
        properties = New StubProperties(gateway, dhcpServer)
        Me.mac = mac
    End Sub

    Public Overrides ReadOnly Property Description As String
        Get
            Return adapterDescription
        End Get
    End Property

    Public Overrides ReadOnly Property Name As String
        Get
            Return adapterName
        End Get
    End Property

    Public Overrides ReadOnly Property Id As String
        Get
            Return adapterId
        End Get
    End Property

    ' 100 MBit/s
    Public Overrides ReadOnly Property Speed As Long
        Get
            ' This is fixed whatever the link, whereas a real adapter reports its current speed.
            Return 100000000
        End Get
    End Property

    Public Overrides ReadOnly Property IsReceiveOnly As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides Function Supports(networkInterfaceComponent As NetworkInterfaceComponent) As Boolean
        Return networkInterfaceComponent = NetworkInterfaceComponent.IPv4
    End Function

    Public Overrides Function GetPhysicalAddress() As PhysicalAddress
        Return mac
    End Function

    Public Overrides Function GetIPProperties() As IPInterfaceProperties
        Return properties
    End Function

    Public Overrides Function GetIPv4Statistics() As IPv4InterfaceStatistics
        Return New StubStatistics(Me)
    End Function

    Class StubProperties
        Inherits IPInterfaceProperties

        Dim gateways As New StubGateways
        Dim dhcpServers As New StubAddresses

        Public Sub New(gateway As IPAddress, dhcpServer As IPAddress)
            ' A Nothing gateway or DHCP server still fills index 0 with an Address of Nothing,
            ' whereas a real adapter without one has an empty collection.
            gateways.Gateway = New StubGateway With {.Gateway = gateway}
            dhcpServers.Address = dhcpServer
        End Sub

        Public Overrides ReadOnly Property DnsSuffix As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property GatewayAddresses As GatewayIPAddressInformationCollection
            Get
                Return gateways
            End Get
        End Property

        Public Overrides ReadOnly Property DhcpServerAddresses As IPAddressCollection
            Get
                Return dhcpServers
            End Get
        End Property

        Public Overrides ReadOnly Property IsDnsEnabled As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsDynamicDnsEnabled As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides Function GetIPv4Properties() As IPv4InterfaceProperties
            Return New StubIPv4Properties
        End Function

        Public Overrides ReadOnly Property UnicastAddresses As UnicastIPAddressInformationCollection
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Overrides ReadOnly Property MulticastAddresses As MulticastIPAddressInformationCollection
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Overrides ReadOnly Property AnycastAddresses As IPAddressInformationCollection
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Overrides ReadOnly Property DnsAddresses As IPAddressCollection
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Overrides ReadOnly Property WinsServersAddresses As IPAddressCollection
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Overrides Function GetIPv6Properties() As IPv6InterfaceProperties
            Throw New NotImplementedException()
        End Function
    End Class

    ' One gateway, at index 0.
    Class StubGateways
        Inherits GatewayIPAddressInformationCollection

        Public Gateway As GatewayIPAddressInformation

        ''' <summary>
        ''' Only the indexer is overridden, so Count and For Each come from the base class, whose
        ''' own list in .NET stays empty and does not hold this gateway.
        ''' </summary>
        Default Public Overrides ReadOnly Property Item(index As Integer) As GatewayIPAddressInformation
            Get
                If index <> 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return Gateway
            End Get
        End Property
    End Class

    Class StubGateway
        Inherits GatewayIPAddressInformation

        Public Gateway As IPAddress

        Public Overrides ReadOnly Property Address As IPAddress
            Get
                Return Gateway
            End Get
        End Property
    End Class

    ' One address, at index 0.
    Class StubAddresses
        Inherits IPAddressCollection

        Public Address As IPAddress

        ''' <summary>
        ''' As in StubGateways, Count and enumeration come from the base class and do not see this
        ''' address.
        ''' </summary>
        Default Public Overrides ReadOnly Property Item(index As Integer) As IPAddress
            Get
                If index <> 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return Address
            End Get
        End Property
    End Class

    Class StubIPv4Properties
        Inherits IPv4InterfaceProperties

        Public Overrides ReadOnly Property IsDhcpEnabled As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property UsesWins As Boolean
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Overrides ReadOnly Property IsAutomaticPrivateAddressingActive As Boolean
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Overrides ReadOnly Property IsAutomaticPrivateAddressingEnabled As Boolean
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Overrides ReadOnly Property Index As Integer
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Overrides ReadOnly Property IsForwardingEnabled As Boolean
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Overrides ReadOnly Property Mtu As Integer
            Get
                Throw New NotImplementedException()
            End Get
        End Property
    End Class

    ' The adapter's byte counters as they are now; it has seen no faulty or discarded packets.
    Class StubStatistics
        Inherits IPv4InterfaceStatistics

        Dim adapter As StubNetworkAdapter

        Public Sub New(adapter As StubNetworkAdapter)
            Me.adapter = adapter
        End Sub

        Public Overrides ReadOnly Property BytesSent As Long
            Get
                Return adapter.BytesSent
            End Get
        End Property

        Public Overrides ReadOnly Property BytesReceived As Long
            Get
                Return adapter.BytesReceived
            End Get
        End Property

        Public Overrides ReadOnly Property IncomingPacketsWithErrors As Long
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property OutgoingPacketsWithErrors As Long
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property IncomingPacketsDiscarded As Long
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property OutgoingPacketsDiscarded As Long
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property UnicastPacketsReceived As Long
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property UnicastPacketsSent As Long
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property IncomingUnknownProtocolPackets As Long
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Overrides ReadOnly Property NonUnicastPacketsReceived As Long
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Overrides ReadOnly Property NonUnicastPacketsSent As Long
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Overrides ReadOnly Property OutputQueueLength As Long
            Get
                Throw New NotImplementedException()
            End Get
        End Property
    End Class
End Class
