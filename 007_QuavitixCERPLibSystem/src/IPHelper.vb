' Reads Windows network configuration through the Iphlpapi IP Helper calls and exposes it as
' properties. The constructor calls GetNetworkParams for host-wide settings and GetAdaptersInfo
' for adapters. It copies the first native record of each into a marshalled structure with
' RtlMoveMemory. The adapter buffer stays pinned by a GCHandle because each adapter record points
' to the next one inside that buffer. NextAdapter follows that pointer and FirstAdapter re-queries
' from the start. After each move, AddressList walks the current record's linked address strings
' and rebuilds the ArrayList properties of IPAddressInfo entries.
Imports System.Runtime.InteropServices
''' <summary>
''' Holds one entry from a native address-string list: address text, mask text and the context value
''' exactly as returned.
''' </summary>
Public Class IPAddressInfo
    Private mIPAddr As String
    Private mIPMask As String
    Private mContext As Integer
    Public Sub New(IPAddr As String, IPMask As String, Context As Integer)
        mIPAddr = IPAddr
        mIPMask = IPMask
        mContext = Context
    End Sub
    Public ReadOnly Property IPAddr As String
        Get
            Return mIPAddr
        End Get
    End Property
    Public ReadOnly Property IPMask As String
        Get
            Return mIPMask
        End Get
    End Property
    Public ReadOnly Property Context As Integer
        Get
            Return mContext
        End Get
    End Property
End Class
''' <summary>
''' An instance describes one adapter at a time. Host-wide data is read once in the constructor;
''' adapter data is refreshed only by FirstAdapter.
''' </summary>
Public Class IPHelper

#Region "IPHelper implementation"

    ''' <summary>
    ''' Sizes from the native headers; the +4 added in the field declarations below mirrors the
    ''' native character array lengths.
    ''' </summary>
    Private Const MAX_HOSTNAME_LEN As Integer = 128
    Private Const MAX_DOMAIN_NAME_LEN As Integer = 128
    Private Const MAX_SCOPE_ID_LEN As Integer = 256
    Private Const MAX_ADAPTER_DESCRIPTION_LENGTH As Integer = 128 '  arb
    Private Const MAX_ADAPTER_NAME_LENGTH As Integer = 256 '  arb
    Private Const MAX_ADAPTER_ADDRESS_LENGTH As Integer = 8 ' arb
    ''' <summary>
    ''' mAdapterInfo is the current adapter record. mAdapterBufferHandle pins the buffer that its
    ''' NextPointer values point into.
    ''' </summary>
    Private mFixedInfo As IPFixedInfo
    Private mAdapterInfo As IPAdapterInfo
    Private mAdapterBufferHandle As GCHandle
    'Don't care about the other stuff
    Private Enum AddrTypes
        DnsServers = 0
        IpAddr = 1
        DhcpServers = 2
        Gateways = 3
        WinSServers = 4
        SecondaryWinsServers = 5
    End Enum


    ''' <summary>
    ''' Native adapter Type values that AdapterType names; any other value reports "unknown".
    ''' </summary>
    Public Enum AdapterTypes
        Other = 1
        Ethernet = 6
        TokenRing = 9
        FDDI = 15
        PPP = 23
        LoopBack = 24
        SLIP = 28
    End Enum
    ''' <summary>
    ''' Sequential layout mirroring the native FIXED_INFO record. The first DNS address is embedded
    ''' by value, and further entries are reached through its NextPointer.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure IPFixedInfo
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=MAX_HOSTNAME_LEN + 4)>
        Public HostName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=MAX_DOMAIN_NAME_LEN + 4)>
        Public DomainName As String
        Public CurrentServerList As IntPtr
        Public DnsServerList As IPAddrString
        Public NodeType As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=MAX_SCOPE_ID_LEN + 4)>
        Public ScopeId As String
        Public EnableRouting As Integer
        Public EnableProxy As Integer
        Public EnableDns As Integer
    End Structure
    ''' <summary>
    ''' Mirrors IP_ADAPTER_INFO. NextPointer links to the next adapter record in the same buffer and
    ''' is Zero at the last one.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure IPAdapterInfo
        Public NextPointer As IntPtr
        Public ComboIndex As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=MAX_ADAPTER_NAME_LENGTH + 4)>
        Public AdapterName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=MAX_ADAPTER_DESCRIPTION_LENGTH + 4)>
        Public Description As String
        Public AddressLength As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=MAX_ADAPTER_ADDRESS_LENGTH)>
        Public Address As Byte()
        Public Index As Integer
        Public Type As Integer
        Public DhcpEnabled As Integer
        Public CurrentIPAddress As IntPtr
        Public IPAddressList As IPAddrString
        Public GatewayList As IPAddrString
        Public DhcpServer As IPAddrString
        Public HaveWins As Boolean
        Public PrimaryWinsServer As IPAddrString
        Public SecondaryWinsServer As IPAddrString
        ''' <summary>
        ''' Native lease times in seconds since the Unix epoch, converted by the LeaseObtained and
        ''' LeaseExpires properties.
        ''' </summary>
        Public LeaseObtained As Long
        Public LeaseExpires As Long
    End Structure
    <StructLayout(LayoutKind.Sequential)>
    Public Structure IPAddrString
        Public NextPointer As IntPtr
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=4 * 4)>
        Public IPAddressString As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=4 * 4)>
        Public IPMaskString As String
        Public Context As Integer
    End Structure

    ''' <summary>
    ''' Called twice: first without a buffer to learn the required size, then with a buffer of that
    ''' size.
    ''' </summary>
    Private Declare Auto Function GetNetworkParams Lib "Iphlpapi.dll" (PFixedInfoBuffer As Byte(), ByRef size As Integer) As Integer
    ''' <summary>
    ''' RtlMoveMemory is declared under several aliases with different parameter types, so one copy
    ''' routine can fill a structure from a byte array or from a native pointer.
    ''' </summary>
    Private Declare Auto Sub CopyMemoryFixedInfo Lib "Kernel32.dll" Alias "RtlMoveMemory" (<Out()> ByRef Dest As IPFixedInfo, Source As Byte(), Size As Integer)
    Private Declare Auto Sub CopyMemoryIPAddrString Lib "Kernel32.dll" Alias "RtlMoveMemory" (ByRef dest As IPAddrString, Source As IntPtr, Size As Integer)
    ''' <summary>
    ''' Win32 result codes. BufferOverflow (111) is the expected answer to the size-probing call.
    ''' </summary>
    Private Enum NWErrors
        Success = 0
        NotSupported = 50
        InvalidParameters = 87
        BufferOverflow = 111
        NoData = 232
    End Enum

    Private Declare Auto Function GetAdaptersInfo Lib "Iphlpapi.dll" (PAdapterInfoBuffer As Byte(), ByRef size As Integer) As Integer
    Private Declare Auto Sub CopyMemoryIPAdapterInfo Lib "Kernel32.dll" Alias "RtlMoveMemory" (ByRef dest As IPAdapterInfo, source As Byte(), size As Integer)
    Private Declare Auto Sub CopyMemoryIPAdapterInfoP Lib "Kernel32.dll" Alias "RtlMoveMemory" (ByRef dest As IPAdapterInfo, source As IntPtr, size As Integer)

    ''' <summary>
    ''' Fixed info is read before adapter info. A failing native call surfaces as an Exception whose
    ''' message carries the Win32 code.
    ''' </summary>
    Public Sub New()
        Try
            ReadFixedInfo()
            ReadAdapterInfo()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Releases the pinned adapter buffer only when the object is collected. Until then the buffer
    ''' cannot move, which keeps the NextPointer values valid.
    ''' </summary>
    Protected Overrides Sub Finalize()
        If mAdapterBufferHandle.IsAllocated Then mAdapterBufferHandle.Free()
        MyBase.Finalize()
    End Sub
    Public ReadOnly Property HostName As String
        Get
            Return mFixedInfo.HostName
        End Get
    End Property
    Public ReadOnly Property DomainName As String
        Get
            Return mFixedInfo.DomainName
        End Get
    End Property
    Public ReadOnly Property DnsServerList As ArrayList
        Get
            Return mDnsServerList
        End Get
    End Property
    ''' <summary>
    ''' The native fields are integers; any nonzero value converts to True.
    ''' </summary>
    Public ReadOnly Property EnableDns As Boolean
        Get
            Return mFixedInfo.EnableDns
        End Get
    End Property
    Public ReadOnly Property EnableProxy As Boolean
        Get
            Return mFixedInfo.EnableProxy
        End Get
    End Property
    Public ReadOnly Property EnableRouting As Boolean
        Get
            Return mFixedInfo.EnableRouting
        End Get
    End Property
    Public ReadOnly Property NodeType As String
        Get
            ' Maps native node types 1, 2, 4 and 8 to names. Any other value, including combined
            ' bits, gives "Unknown".
            Select Case mFixedInfo.NodeType
                Case 1
                    Return "Broadcast"
                Case 2
                    Return "Peer to Peer"
                Case 4
                    Return "Mixed"
                Case 8
                    Return "Hybrid"
                Case Else
                    Return "Unknown"
            End Select
        End Get
    End Property
    Public ReadOnly Property ScopeID As String
        Get
            Return mFixedInfo.ScopeId
        End Get
    End Property
    Public ReadOnly Property FixedInfo As IPFixedInfo
        Get
            Return mFixedInfo
        End Get
    End Property
    Public ReadOnly Property AdapterInfo As IPAdapterInfo
        Get
            Return mAdapterInfo
        End Get
    End Property
    Public ReadOnly Property AdapterName As String
        Get
            Return mAdapterInfo.AdapterName
        End Get
    End Property
    Public ReadOnly Property Address As Byte()
        Get
            Return mAdapterInfo.Address
        End Get
    End Property
    Public ReadOnly Property AddressLength As Integer
        Get
            Return mAdapterInfo.AddressLength
        End Get
    End Property
    Public ReadOnly Property ComboIndex As Integer
        Get
            Return mAdapterInfo.ComboIndex
        End Get
    End Property
    Public ReadOnly Property CurrentIPAddress As IntPtr
        Get
            Return mAdapterInfo.CurrentIPAddress
        End Get
    End Property
    Public ReadOnly Property Description As String
        Get
            Return mAdapterInfo.Description
        End Get
    End Property
    Public ReadOnly Property DhcpEnabled As Boolean
        Get
            Return mAdapterInfo.DhcpEnabled
        End Get
    End Property
    Public ReadOnly Property HaveWinS As Boolean
        Get
            Return mAdapterInfo.HaveWins
        End Get
    End Property
    Public ReadOnly Property Index As Integer
        Get
            Return mAdapterInfo.Index
        End Get
    End Property
    Public ReadOnly Property MoreAdaptersAvailable As Boolean
        Get
            ' True exactly when NextAdapter will succeed, because that method checks the same
            ' pointer.
            Return Not mAdapterInfo.NextPointer.Equals(New IntPtr(0))
        End Get
    End Property
    Public ReadOnly Property LeaseExpires As System.DateTime
        Get
            ' Adds the native seconds to the Unix epoch. The result has Unspecified kind and is
            ' not converted to local time; for example, 86400 gives one day after the epoch.
            Dim D As New DateTime(1970, 1, 1)
            Return D.AddSeconds(mAdapterInfo.LeaseExpires)
        End Get
    End Property
    Public ReadOnly Property LeaseObtained As DateTime
        Get
            Dim D As New DateTime(1970, 1, 1)
            Return D.AddSeconds(mAdapterInfo.LeaseObtained)
        End Get
    End Property
    Public ReadOnly Property AdapterType As String
        Get
            Select Case mAdapterInfo.Type
                Case AdapterTypes.Other
                    Return "Other Type"
                Case AdapterTypes.Ethernet
                    Return "Ethernet"
                Case AdapterTypes.TokenRing
                    Return "TokenRing"
                Case AdapterTypes.FDDI
                    Return "FDDI"
                Case AdapterTypes.PPP
                    Return "PPP"
                Case AdapterTypes.LoopBack
                    Return "LoopBack"
                Case AdapterTypes.SLIP
                    Return "SLIP"
                Case Else
                    Return "unknown"
            End Select
        End Get
    End Property
    Public ReadOnly Property IpAddressList As ArrayList
        Get
            Return mIpAddressList
        End Get
    End Property
    Public ReadOnly Property DhcpServerList As ArrayList
        Get
            Return mDhcpServerList
        End Get
    End Property
    Public ReadOnly Property GateWayList As ArrayList
        Get
            Return mGateWayList
        End Get
    End Property
    Public ReadOnly Property PrimaryWinsServerList As ArrayList
        Get
            Return mPrimaryWinsServerList
        End Get
    End Property
    Public ReadOnly Property SecondaryWinsServerList As ArrayList
        Get
            Return mSecondaryWinsServerList
        End Get
    End Property
    ''' <summary>
    ''' A nonzero NextPointer converts to True. The next record is copied from the pinned buffer
    ''' over mAdapterInfo, and the five adapter lists are rebuilt while the DNS list is left alone.
    ''' At the last adapter it throws, so check MoreAdaptersAvailable first.
    ''' </summary>
    Public Sub NextAdapter()
        If mAdapterInfo.NextPointer.ToInt64 Then
            CopyMemoryIPAdapterInfoP(mAdapterInfo, mAdapterInfo.NextPointer, Marshal.SizeOf(mAdapterInfo))
            AddressList(AddrTypes.IpAddr)
            AddressList(AddrTypes.DhcpServers)
            AddressList(AddrTypes.Gateways)
            AddressList(AddrTypes.WinSServers)
            AddressList(AddrTypes.SecondaryWinsServers)
        Else
            Throw New Exception("No more Adapters available")
        End If
    End Sub
    ''' <summary>
    ''' Re-queries the adapters from the system, so changes since construction appear, and the
    ''' previous buffer is unpinned.
    ''' </summary>
    Public Sub FirstAdapter()
        ReadAdapterInfo()
    End Sub

    Private Sub ReadFixedInfo()
        Dim InfoBuffer As Byte()
        Dim state As Integer
        Dim BufSize As Integer
        ' BufSize starts at 0, so the probe normally returns BufferOverflow with the needed size;
        ' Success is also accepted, and anything else, such as NoData, throws.
        state = GetNetworkParams(Nothing, BufSize)
        If state <> NWErrors.BufferOverflow And state <> NWErrors.Success Then
            Throw New Exception("GetNeworkParams(Nothing, BufSize) failed with ErrNumber " & state.ToString)
        End If

        ' VB array bounds are upper indexes, so a BufSize of 600 yields indexes 0 to 599, exactly
        ' 600 bytes.
        ReDim InfoBuffer(BufSize - 1)
        state = GetNetworkParams(InfoBuffer, BufSize)
        If state <> NWErrors.Success Then
            Throw New Exception("GetNetworkParams(InfoBuffer, " & BufSize.ToString & ") failed with ErrNumber " & state.ToString)
        End If
        mFixedInfo = New IPFixedInfo
        ' Only the first Marshal.SizeOf bytes fill the structure; further DNS address nodes lie
        ' elsewhere in the buffer and are reached by pointer.
        CopyMemoryFixedInfo(mFixedInfo, InfoBuffer, Marshal.SizeOf(mFixedInfo))
        AddressList(AddrTypes.DnsServers)
    End Sub

    Private Sub ReadAdapterInfo()
        Dim InfoBuffer As Byte()
        Dim state As Integer
        Dim BufSize As Integer

        state = GetAdaptersInfo(Nothing, BufSize)
        If state <> NWErrors.Success And state <> NWErrors.BufferOverflow Then
            Throw New Exception("GetAdaptersinfo(Nothing, BufSize) failed with ErrNumber " & state.ToString)
        End If
        ReDim InfoBuffer(BufSize - 1)
        ' The previous buffer is unpinned before the new one is pinned, so repeated FirstAdapter
        ' calls keep a single pinned buffer. Pinning happens before the fill so that the pointers
        ' the API writes stay valid.
        If mAdapterBufferHandle.IsAllocated Then mAdapterBufferHandle.Free()
        mAdapterBufferHandle = GCHandle.Alloc(InfoBuffer, GCHandleType.Pinned)
        mAdapterInfo = New IPAdapterInfo
        state = GetAdaptersInfo(InfoBuffer, BufSize)
        If state <> NWErrors.Success Then
            Throw New Exception("GetAdaptersinfo(InfoBuffer, " & BufSize.ToString & ") failed with ErrNumber " & state.ToString)
        End If
        CopyMemoryIPAdapterInfo(mAdapterInfo, InfoBuffer, Marshal.SizeOf(mAdapterInfo))
        AddressList(AddrTypes.IpAddr)
        AddressList(AddrTypes.DhcpServers)
        AddressList(AddrTypes.Gateways)
        AddressList(AddrTypes.WinSServers)
        AddressList(AddrTypes.SecondaryWinsServers)
    End Sub
    Private mIpAddressList As ArrayList
    Private mDnsServerList As ArrayList
    Private mDhcpServerList As ArrayList
    Private mGateWayList As ArrayList
    Private mPrimaryWinsServerList As ArrayList
    Private mSecondaryWinsServerList As ArrayList
    ''' <summary>
    ''' Starts from the address string embedded in the current record and always adds it, even when
    ''' its text is empty, so every list has at least one entry. It then follows NextPointer through
    ''' native memory, copying each node, until the pointer is Zero. Each call stores a new
    ''' ArrayList, so lists obtained earlier keep their old contents.
    ''' </summary>
    Private Sub AddressList(ListType As AddrTypes)
        Dim NextPointer As IntPtr
        Dim AddrString As New IPAddrString
        Dim AddrStringList As ArrayList = New ArrayList

        Select Case ListType
            Case AddrTypes.DnsServers
                AddrString = mFixedInfo.DnsServerList
            Case AddrTypes.IpAddr
                AddrString = mAdapterInfo.IPAddressList
            Case AddrTypes.DhcpServers
                AddrString = mAdapterInfo.DhcpServer
            Case AddrTypes.Gateways
                AddrString = mAdapterInfo.GatewayList
            Case AddrTypes.WinSServers
                AddrString = mAdapterInfo.PrimaryWinsServer
            Case AddrTypes.SecondaryWinsServers
                AddrString = mAdapterInfo.SecondaryWinsServer
        End Select

        AddrStringList.Add(New IPAddressInfo(AddrString.IPAddressString, AddrString.IPMaskString, AddrString.Context))
        NextPointer = AddrString.NextPointer
        ' The Int64 converts to Boolean, so the loop continues while the pointer is nonzero.
        While NextPointer.ToInt64
            AddrString = New IPAddrString
            CopyMemoryIPAddrString(AddrString, NextPointer, Marshal.SizeOf(AddrString))
            NextPointer = AddrString.NextPointer
            AddrStringList.Add(New IPAddressInfo(AddrString.IPAddressString, AddrString.IPMaskString, AddrString.Context))
        End While

        Select Case ListType
            Case AddrTypes.DnsServers
                mDnsServerList = AddrStringList
            Case AddrTypes.IpAddr
                mIpAddressList = AddrStringList
            Case AddrTypes.DhcpServers
                mDhcpServerList = AddrStringList
            Case AddrTypes.Gateways
                mGateWayList = AddrStringList
            Case AddrTypes.WinSServers
                mPrimaryWinsServerList = AddrStringList
            Case AddrTypes.SecondaryWinsServers
                mSecondaryWinsServerList = AddrStringList
        End Select

    End Sub

#End Region

End Class
