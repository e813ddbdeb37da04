' Models an IPv4 address as four big-endian bytes. The address can be read or written as a byte
' array, a 64-bit integer, a dotted-quad string or a platform IPAddress, and subnet facts are
' derived from it. IPAddress validates netmasks by counting contiguous leading one bits. Its
' network, broadcast, first-host and last-host methods combine address and mask as 32-bit
' integers. Network pairs an address with a mask and keeps the stored address masked to its
' network address, so its constructors assign the mask before the address; GetLocalNetworks builds
' Network values from the machine's IPv4 interface addresses.
Imports System.Net.Sockets
Imports System.Math
Imports System.Net.NetworkInformation

Namespace NetTools.IP

    ''' <summary>
    ''' Every property reads and writes the single _RawAddress array, with octet 0 as the most
    ''' significant, so setting any one form replaces all the others.
    ''' </summary>
    Public Class IPAddress
        Private _RawAddress As Byte()
        Public Property AddressBytes() As Byte()
            Set(ByVal value As Byte())
                ' Only exactly four bytes are accepted, so a 16-byte IPv6 array fails here.
                If value.Count <> 4 Then Throw New Exception("Invalid Address")
                _RawAddress = value
            End Set
            Get
                Return _RawAddress
            End Get
        End Property

        Public Property IntegerAddress() As Int64
            Set(ByVal value As Int64)
                Try
                    ' ReDim creates a fresh four-byte array, and each octet is then taken out by
                    ' masking and shifting; e.g. 3232235777 (&HC0A80101) becomes 192, 168, 1, 1.
                    ReDim _RawAddress(3)
                    _RawAddress(3) = value And 255
                    _RawAddress(2) = (value And 65280) >> 8
                    _RawAddress(1) = (value And 16711680) >> 16
                    ' &HFF000000 is an Integer literal, so it widens to a negative Int64 that
                    ' keeps every bit above 24. A value above 4294967295 or below zero therefore
                    ' leaves more than eight bits after the shift, the Byte conversion overflows,
                    ' and the catch reports Invalid Address.
                    _RawAddress(0) = (value And &HFF000000) >> 24
                Catch ex As Exception
                    Throw New Exception("Invalid Address")
                End Try
            End Set
            Get
                ' Each byte is widened to Int64 before shifting because VB masks a Byte's shift
                ' count to 0-7, so a shift by 24 on the byte itself would be a shift by 0. The
                ' result always lies between 0 and 4294967295.
                Return (Convert.ToInt64(_RawAddress(0)) << 24) + (Convert.ToInt64(_RawAddress(1)) << 16) + (Convert.ToInt64(_RawAddress(2)) << 8) + Convert.ToInt64(_RawAddress(3))
            End Get
        End Property

#Region "Helper Functions"
        ''' <summary>
        ''' Returns a new array with the same length and contents, so either array can change
        ''' without affecting the other.
        ''' </summary>
        Private Function Copy(ByVal Arr As Byte()) As Byte()
            Dim Tmp As Byte() = New Byte() {}

            ReDim Tmp(Arr.GetUpperBound(0))
            Array.Copy(Arr, Tmp, Arr.Length)
            Return Tmp
        End Function

        ''' <summary>
        ''' Reads from a snapshot while writing into Arr, because reading from Arr itself would
        ''' overwrite the front half before those values reached the back.
        ''' </summary>
        Private Sub ReverseMe(ByRef Arr As Byte())
            Dim Tmp As Byte()
            Tmp = Copy(Arr)

            Dim TmpUB As Integer = Arr.GetUpperBound(0)
            For i = 0 To TmpUB
                Arr(i) = Tmp(TmpUB - i)
            Next
        End Sub

        ''' <summary>
        ''' Leaves Arr untouched and returns the reversed copy; e.g. {1,2,3,4} gives {4,3,2,1}.
        ''' </summary>
        Private Function ReverseCopy(ByRef Arr As Byte()) As Byte()
            Dim Tmp As Byte() = New Byte() {}
            Dim TmpUB As Integer

            ReDim Tmp(Arr.GetUpperBound(0))

            TmpUB = Arr.GetUpperBound(0)
            For i = 0 To TmpUB
                Tmp(i) = Arr(TmpUB - i)
            Next

            Return Tmp
        End Function
#End Region

        Public ReadOnly Property UIntegerAddress() As UInt32
            Get
                ' The Int64 getter's range of 0 to 4294967295 fits UInt32, so this implicit
                ' narrowing cannot overflow once an address is set.
                Return IntegerAddress
            End Get
        End Property

        Public Property Address() As String
            Set(ByVal value As String)
                Try
                    Dim Tmp = Split(value, ".")
                    ' Splitting on dots must yield exactly four parts, so "10.0.0" and
                    ' "10.0.0.0.1" are both rejected.
                    If Tmp.Count <> 4 Then Throw New Exception("Invalid Address")
                    ' CByte fails on non-numeric text and on values outside 0 to 255, such as
                    ' "256". The catch turns every such failure, and the count check, into the
                    ' same Invalid Address message.
                    _RawAddress = {CByte(Tmp(0)), CByte(Tmp(1)), CByte(Tmp(2)), CByte(Tmp(3))}
                Catch ex As Exception
                    Throw New Exception("Invalid Address")
                End Try
            End Set
            Get
                Return String.Format("{0}.{1}.{2}.{3}", _RawAddress(0), _RawAddress(1), _RawAddress(2), _RawAddress(3))
            End Get
        End Property

        Public Property IPAddress() As System.Net.IPAddress
            Set(ByVal value As System.Net.IPAddress)
                _RawAddress = value.GetAddressBytes
            End Set
            Get
                ' A new platform object is built from the stored bytes on every read, and Equals
                ' compares through it.
                Return New System.Net.IPAddress(_RawAddress)
            End Get
        End Property

        Public ReadOnly Property IsNetMask() As Boolean
            Get
                Return MaskSize >= 0
            End Get
        End Property

        Public ReadOnly Property MaskSize() As Integer
            Get
                Dim Tmp = AddressBytes
                Dim MaskBuild As Integer = 0
                ' LastOctetFull records whether every octet so far was 255. Once a partial octet
                ' appears, any later octet with set bits breaks contiguity.
                Dim LastOctetFull As Boolean = True
                For i = 0 To 3
                    Dim OctetMask = OctetMaskSize(Tmp(i))
                    'if something wrong
                    If OctetMask = -1 Then Return -1
                    If LastOctetFull = False And OctetMask > 0 Then Return -1
                    If OctetMask < 8 Then LastOctetFull = False
                    MaskBuild += OctetMask
                Next
                Return MaskBuild
            End Get
        End Property

        Public Shared ReadOnly Property Any() As System.Net.IPAddress
            Get
                ' Returns the platform type rather than this class.
                Return System.Net.IPAddress.Any
            End Get
        End Property

        ''' <summary>
        ''' Leaves _RawAddress unset. An address setter must run before any getter or network
        ''' method, since they all read that array.
        ''' </summary>
        Public Sub New()

        End Sub

        Public Sub New(ByVal IPaddress As System.Net.IPAddress)
            _RawAddress = IPaddress.GetAddressBytes
        End Sub

        Public Sub New(ByVal Address As Byte())
            'Confirm only 4 octets
            AddressBytes = Address
        End Sub

        Public Sub New(ByVal Address As Int64)
            'confirm within 32bit address space
            IntegerAddress = Address
        End Sub

        Public Sub New(ByVal Address As String)
            'Confirms its a dotted quad IP address here (or 4 sets of 0-255 valid numbers)
            Me.Address = Address
        End Sub

        ''' <summary>
        ''' Only the nine byte values whose ones form a leading run map to their bit count; any
        ''' other byte, such as &amp;HF7, gives -1.
        ''' </summary>
        Private Function OctetMaskSize(ByVal octet As Byte) As Integer
            Select Case octet
                Case &HFF
                    Return 8
                Case &HFE
                    Return 7
                Case &HFC
                    Return 6
                Case &HF8
                    Return 5
                Case &HF0
                    Return 4
                Case &HE0
                    Return 3
                Case &HC0
                    Return 2
                Case &H80
                    Return 1
                Case &H0
                    Return 0
                Case Else
                    Return -1
            End Select
        End Function

        Public Function GetNetworkAddress(ByVal Netmask As IPAddress) As IPAddress
            If Netmask.IsNetMask = False Then Throw New Exception("Invalid Netmask")
            Return New IPAddress(Netmask.IntegerAddress And Me.IntegerAddress)
        End Function
        Public Function GetNetworkAddress(ByVal Netmask As String) As IPAddress
            ' The string, integer and byte overloads build a mask object first, so malformed input
            ' fails in that constructor with Invalid Address before the netmask check runs.
            Return GetNetworkAddress(New IPAddress(Netmask))
        End Function
        Public Function GetNetworkAddress(ByVal Netmask As Int64) As IPAddress
            Return GetNetworkAddress(New IPAddress(Netmask))
        End Function
        Public Function GetNetworkAddress(ByVal Netmask As Byte()) As IPAddress
            Return GetNetworkAddress(New IPAddress(Netmask))
        End Function

        Public Function GetBroadcastAddress(ByVal Netmask As IPAddress) As IPAddress
            If Netmask.IsNetMask = False Then Throw New Exception("Invalid Netmask")
            Dim MaskSize As Integer = Netmask.MaskSize
            ' UnMaskSize is the number of host bits. The Select writes that many low-order ones
            ' into Tmp, starting at octet 3, which gives the inverted mask.
            Dim UnMaskSize As Integer = 32 - MaskSize
            Dim Tmp As Byte() = New Byte() {}
            ReDim Tmp(3)

            Select Case UnMaskSize
                Case 0 To 8
                    ' A /32 mask has no host bits, so the conversion is skipped and Tmp stays all
                    ' zero; the broadcast then equals the address itself.
                    If UnMaskSize > 0 Then Tmp(3) = Convert.ToByte(StrDup(UnMaskSize, "1"), 2)
                Case 9 To 16
                    Tmp(3) = &HFF
                    ' e.g. a /20 mask leaves 12 host bits: octet 3 becomes 255 and octet 2 gets
                    ' "1111" = 15, so Tmp is 0.0.15.255.
                    Tmp(2) = Convert.ToByte(StrDup(UnMaskSize - 8, "1"), 2)
                Case 17 To 24
                    Tmp(3) = &HFF
                    Tmp(2) = &HFF
                    Tmp(1) = Convert.ToByte(StrDup(UnMaskSize - 16, "1"), 2)
                Case 25 To 32
                    Tmp(3) = &HFF
                    Tmp(2) = &HFF
                    Tmp(1) = &HFF
                    Tmp(0) = Convert.ToByte(StrDup(UnMaskSize - 24, "1"), 2)
            End Select

            Return New IPAddress(New IPAddress(Tmp).IntegerAddress Or Me.IntegerAddress)
        End Function
        Public Function GetBroadcastAddress(ByVal Netmask As String) As IPAddress
            Return GetBroadcastAddress(New IPAddress(Netmask))
        End Function
        Public Function GetBroadcastAddress(ByVal Netmask As Int64) As IPAddress
            Return GetBroadcastAddress(New IPAddress(Netmask))
        End Function
        Public Function GetBroadcastAddress(ByVal Netmask As Byte()) As IPAddress
            Return GetBroadcastAddress(New IPAddress(Netmask))
        End Function

        Public Function GetFirstNetworkIP(ByVal Netmask As IPAddress) As IPAddress
            ' A /32 network holds just its own address, and a /31 link uses both of its two.
            If Netmask.MaskSize >= 31 Then Return GetNetworkAddress(Netmask)
            Return New IPAddress(GetNetworkAddress(Netmask).IntegerAddress + 1)
        End Function
        Public Function GetFirstNetworkIP(ByVal Netmask As String) As IPAddress
            Return GetFirstNetworkIP(New IPAddress(Netmask))
        End Function
        Public Function GetFirstNetworkIP(ByVal Netmask As Int64) As IPAddress
            Return GetFirstNetworkIP(New IPAddress(Netmask))
        End Function
        Public Function GetFirstNetworkIP(ByVal Netmask As Byte()) As IPAddress
            Return GetFirstNetworkIP(New IPAddress(Netmask))
        End Function

        Public Function GetLastNetworkIP(ByVal Netmask As IPAddress) As IPAddress
            If Netmask.MaskSize >= 31 Then Return GetBroadcastAddress(Netmask)
            Return New IPAddress(GetBroadcastAddress(Netmask).IntegerAddress - 1)
        End Function
        Public Function GetLastNetworkIP(ByVal Netmask As String) As IPAddress
            Return GetLastNetworkIP(New IPAddress(Netmask))
        End Function
        Public Function GetLastNetworkIP(ByVal Netmask As Int64) As IPAddress
            Return GetLastNetworkIP(New IPAddress(Netmask))
        End Function
        Public Function GetLastNetworkIP(ByVal Netmask As Byte()) As IPAddress
            Return GetLastNetworkIP(New IPAddress(Netmask))
        End Function

        Public Shared Function FromInteger(ByVal Address As Int64) As IPAddress
            ' These shared factories wrap the matching constructors and raise the same errors.
            Return New IPAddress(Address)
        End Function

        Public Shared Function FromString(ByVal Address As String) As IPAddress
            Return New IPAddress(Address)
        End Function

        Public Shared Function FromBytes(ByVal Address As Byte()) As IPAddress
            Return New IPAddress(Address)
        End Function

        Public Shared Function FromNetIPAddress(ByVal Address As System.Net.IPAddress) As IPAddress
            Return New IPAddress(Address)
        End Function

        Public Shared Function MakeSubnet(ByVal CIDRSize As Integer) As IPAddress
            ' Prefix lengths 0 to 32 are accepted. The Select finds the octet where the ones end,
            ' fills earlier octets with 255, and writes Bits ones followed by 8 - Bits zeros into
            ' that octet.
            If CIDRSize < 0 Or CIDRSize > 32 Then Throw New Exception("Invalid Mask Size")
            Dim Tmp As Byte() = New Byte() {}
            ReDim Tmp(3)
            Dim Bits As Integer = CIDRSize
            Select Case CIDRSize
                Case 0 To 8
                    Bits = CIDRSize
                    Dim ones As String = StrDup(Bits, "1")
                    Dim zeros As String = StrDup(8 - Bits, "0")
                    Tmp(0) = Convert.ToByte(ones & zeros, 2)
                Case 9 To 16
                    Bits = CIDRSize - 8
                    Dim ones As String = StrDup(Bits, "1")
                    Dim zeros As String = StrDup(8 - Bits, "0")
                    Tmp(0) = &HFF
                    Tmp(1) = Convert.ToByte(ones & zeros, 2)
                Case 17 To 24
                    Bits = CIDRSize - 16
                    Dim ones As String = StrDup(Bits, "1")
                    Dim zeros As String = StrDup(8 - Bits, "0")
                    Tmp(0) = &HFF
                    Tmp(1) = &HFF
                    ' e.g. 20 gives Bits 4, and "11110000" = 240, so the mask is 255.255.240.0.
                    Tmp(2) = Convert.ToByte(ones & zeros, 2)
                Case 25 To 32
                    Bits = CIDRSize - 24
                    Dim ones As String = StrDup(Bits, "1")
                    Dim zeros As String = StrDup(8 - Bits, "0")
                    Tmp(0) = &HFF
                    Tmp(1) = &HFF
                    Tmp(2) = &HFF
                    Tmp(3) = Convert.ToByte(ones & zeros, 2)
            End Select

            Return New IPAddress(Tmp)
        End Function

        Public Overrides Function ToString() As String
            Return Address
        End Function

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            ' obj must not be Nothing, since GetType is called on it before any branch. Types must
            ' match exactly, so a boxed Integer is not treated as an Int64 and falls through to
            ' False.
            If obj.GetType Is Me.GetType Then
                'IPAddress Object
                Dim Ad As IPAddress = obj
                ' Both sides are turned into platform addresses and compared as such.
                Return IPAddress.Equals(Ad.IPAddress)
            ElseIf obj.GetType Is GetType(System.Net.IPAddress) Then
                Dim Ad As System.Net.IPAddress = obj
                Return IPAddress.Equals(Ad)
            ElseIf obj.GetType Is GetType(String) Then
                'String Representation
                Dim Ad As String = obj
                Return IPAddress.ToString().Equals(Ad)
            ElseIf obj.GetType Is GetType(Int64) Then
                Dim Ad As Int64 = obj
                ' Compares against the integer form, which lies between 0 and 4294967295.
                Return IntegerAddress.Equals(Ad)
            End If

            Return False
        End Function

    End Class

    ''' <summary>
    ''' _Address is kept reduced to the network address under _Netmask, so two Network values for
    ''' the same subnet compare equal even when built from different host addresses.
    ''' </summary>
    Public Class Network

        Private _Address As IPAddress = Nothing
        Private _Netmask As IPAddress = Nothing

#Region "Properties"
        Public Property Address() As IPAddress
            Set(ByVal value As IPAddress)
                If Netmask IsNot Nothing Then
                    _Address = value.GetNetworkAddress(Netmask)
                Else
                    _Address = value
                    ' Without a mask, the address is stored as given and a /32 mask is added so
                    ' that both halves exist. A mask set afterwards re-masks the address.
                    _Netmask = IPAddress.MakeSubnet(32)
                End If
            End Set
            Get
                Return _Address
            End Get
        End Property

        Public Property Netmask() As IPAddress
            Set(ByVal value As IPAddress)
                If Not value.IsNetMask Then Throw New Exception("Not a valid Netmask")
                _Netmask = value
                If _Address IsNot Nothing Then _Address = _Address.GetNetworkAddress(_Netmask)
            End Set
            Get
                Return _Netmask
            End Get
        End Property

        Public ReadOnly Property FirstIP() As IPAddress
            Get
                ' Requires _Address to be set; a Network from the empty constructor throws here
                ' until Address is assigned.
                Return _Address.GetFirstNetworkIP(_Netmask)
            End Get
        End Property

        Public ReadOnly Property LastIP() As IPAddress
            Get
                Return _Address.GetLastNetworkIP(_Netmask)
            End Get
        End Property

        Public ReadOnly Property SubnetSize() As Integer
            Get
                ' Returns the prefix length, e.g. 24 for 255.255.255.0.
                Return _Netmask.MaskSize
            End Get
        End Property
#End Region

        Public Sub New()

        End Sub
        Public Sub New(ByVal Address As IPAddress, ByVal Netmask As IPAddress)
            If Not Netmask.IsNetMask Then Throw New Exception("Invalid Netmask")
            ' The mask is set first so that the Address setter masks the host address down to its
            ' network.
            Me.Netmask = Netmask
            Me.Address = Address
        End Sub
        Public Sub New(ByVal Address As System.Net.IPAddress, ByVal Netmask As System.Net.IPAddress)
            ' A Nothing mask or address makes these conversions throw; GetLocalNetworks catches
            ' that and skips the entry.
            Dim HostAddress As New IPAddress(Address)
            Dim Mask As New IPAddress(Netmask)
            If Not Mask.IsNetMask Then Throw New Exception("Invalid Netmask")
            Me.Netmask = Mask
            Me.Address = HostAddress
        End Sub

        Public Sub New(ByVal Address As IPAddress, ByVal CIDRMask As Integer)
            ' MakeSubnet throws Invalid Mask Size for prefixes outside 0 to 32.
            Me.Netmask = IPAddress.MakeSubnet(CIDRMask)
            Me.Address = Address
        End Sub

        Public Sub New(ByVal CIDRAddress As String)
            Dim Tmp As String() = CIDRAddress.Split("/")
            If Tmp.Count <> 2 Then Throw New Exception("Invalid CIDR Notation")
            ' The prefix text is converted implicitly to Integer, so non-numeric text throws a
            ' cast error rather than the messages above.
            Me.Netmask = IPAddress.MakeSubnet(Tmp(1))
            Me.Address = New IPAddress(Tmp(0)).GetNetworkAddress(Me.Netmask)
        End Sub

        Public Sub New(ByVal Address As String, ByVal Subnet As String)
            Me.Netmask = New IPAddress(Subnet)
            If Me.Netmask.IsNetMask = False Then Throw New Exception("Invalid Subnet")
            Me.Address = New IPAddress(Address).GetNetworkAddress(Me.Netmask)
        End Sub

        Public Shared Function GetLocalNetworks() As Network()
            ' If enumerating interfaces or their properties throws, the catch falls through to an
            ' empty array, so every path returns an array.
            Try
                Dim Networks As Network() = {}
                For Each objItem In NetworkInterface.GetAllNetworkInterfaces
                    Dim LocalUnicastAddresses As UnicastIPAddressInformationCollection = objItem.GetIPProperties.UnicastAddresses
                    For Each Addr As UnicastIPAddressInformation In LocalUnicastAddresses
                        ' Keeps only IPv4 unicast addresses; IPv6 entries are skipped.
                        If Addr.Address.AddressFamily.Equals(Net.Sockets.AddressFamily.InterNetwork) Then
                            Dim ConvNet As Network
                            Try
                                ConvNet = New Network(Addr.Address, Addr.IPv4Mask)
                            Catch ex As Exception
                                ' An address whose mask cannot form a valid Network is skipped
                                ' instead of ending the scan.
                                Continue For
                            End Try
                            'For some reason cant exclude specific subnets with linq... hence the convert to string all the time
                            If Not ConvNet.Equals("169.254.0.0/16") AndAlso Not ConvNet.Equals("127.0.0.0/8") AndAlso Not ConvNet.Equals("0.0.0.0/0") Then
                                If Not Networks.Contains(ConvNet) Then
                                    Dim idx As Integer = Networks.Count
                                    ' The array grows by one element per new network, which keeps
                                    ' discovery order.
                                    ReDim Preserve Networks(idx)
                                    Networks(idx) = ConvNet
                                End If
                            End If
                        End If
                    Next
                Next
                Return Networks
            Catch ex As Exception

            End Try
            Return {}
        End Function

        Public Overrides Function ToString() As String
            Return Address.Address & "/" & Netmask.MaskSize
        End Function

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Try
                'If its network
                If obj.GetType Is Me.GetType Then
                    Dim NetObj As Network = obj
                    ' Two Networks are equal when both the masked address and the mask match under
                    ' IPAddress.Equals.
                    If Address.Equals(NetObj.Address) = True And Netmask.Equals(NetObj.Netmask) = True Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf obj.GetType Is GetType(String) Then
                    'String representation
                    Dim Ad As String = obj
                    'Compare strings Easy
                    Return Me.ToString.Equals(Ad)
                Else
                    Return False
                End If
            Catch ex As Exception
                ' Any exception yields False instead of propagating, including GetType on a
                ' Nothing argument or an unset address.
                Return False
            End Try

        End Function


    End Class

    Public Class Test
        Public Shared Function ByteToInt64(ByVal Number As Byte()) As Int64
            ' BitConverter reads eight bytes from index 0 in the machine's byte order, so a
            ' four-byte address array is too short and throws.
            Return BitConverter.ToInt64(Number, 0)
        End Function

        Public Shared Function Int64ToByte(ByVal Number As Int64) As Byte()
            ' Returns eight bytes in the machine's byte order, which need not match the big-endian
            ' octet order IPAddress uses.
            Return BitConverter.GetBytes(Number)
        End Function
    End Class

End Namespace
