Imports System.Net.NetworkInformation
Imports ValbeRix.NetTools.IP

''' <summary>
''' NetTools.IP, the IPv4 arithmetic behind the networks list.
''' </summary>
<TestFixture>
Public Class NetToolsTests

    <Test>
    Public Sub CidrTextGivesItsNetworkAndAddresses()
        Dim net As New Network("192.168.1.77/24")
        Assert.AreEqual("192.168.1.0/24", net.ToString())
        Assert.AreEqual("255.255.255.0", net.Netmask.ToString())
        Assert.AreEqual("192.168.1.1", net.FirstIP.ToString())
        Assert.AreEqual("192.168.1.254", net.LastIP.ToString())
        Dim host As New Network("10.1.2.3/32")
        Assert.AreEqual("10.1.2.3", host.FirstIP.ToString())
        Assert.AreEqual("10.1.2.3", host.LastIP.ToString())
        Assert.AreEqual("10.1.2.2", New Network("10.1.2.3/31").FirstIP.ToString())
        ' Equals accepts another Network built from a dotted mask, or CIDR text, and returns False
        ' for Nothing.
        Assert.IsTrue(net.Equals(New Network("192.168.1.0", "255.255.255.0")))
        Assert.IsTrue(net.Equals("192.168.1.0/24"))
        Assert.IsFalse(net.Equals(New Network("192.168.1.0/25")))
        Assert.IsFalse(net.Equals(Nothing))
    End Sub

    <TestCase("10.1.2.3/30", "10.1.2.0", "10.1.2.3", "255.255.255.252")>
    <TestCase("10.1.2.3/20", "10.1.0.0", "10.1.15.255", "255.255.240.0")>
    <TestCase("10.1.2.3/12", "10.0.0.0", "10.15.255.255", "255.240.0.0")>
    <TestCase("10.1.2.3/4", "0.0.0.0", "15.255.255.255", "240.0.0.0")>
    Public Sub NetworkBroadcastAndMaskInEachOctet(cidr As String, network As String, broadcast As String, mask As String)
        Dim net As New Network(cidr)
        Assert.AreEqual(network, net.Address.ToString())
        Assert.AreEqual(broadcast, net.Address.GetBroadcastAddress(net.Netmask).ToString())
        Assert.AreEqual(mask, net.Netmask.ToString())
    End Sub

    ''' <summary>
    ''' The messages separate three faults: a missing slash, a bad address (three octets, or an
    ''' octet over 255), and a prefix over 32.
    ''' </summary>
    <TestCase("10.0.0.0", "Invalid CIDR Notation")>
    <TestCase("10.0.0/8", "Invalid Address")>
    <TestCase("10.0.0.300/8", "Invalid Address")>
    <TestCase("10.0.0.0/33", "Invalid Mask Size")>
    Public Sub BadCidrTextIsRefused(text As String, message As String)
        Assert.AreEqual(message, Assert.Throws(Of Exception)(Sub() Call New Network(text).ToString()).Message)
    End Sub

    <Test>
    Public Sub OnlyContiguousMasksAreNetmasks()
        Assert.AreEqual(15, New IPAddress("255.254.0.0").MaskSize)
        Assert.IsFalse(New IPAddress("255.0.255.0").IsNetMask)
        ' 253 is 11111101, with a zero before a one, so the bits are not contiguous and this is
        ' not a netmask.
        Assert.IsFalse(New IPAddress("255.253.0.0").IsNetMask)
        Assert.AreEqual("Invalid Netmask", Assert.Throws(Of Exception)(Sub() Call New IPAddress("10.1.2.3").GetNetworkAddress("255.0.255.0")).Message)
        Assert.Throws(Of Exception)(Sub() Call New Network("10.0.0.0", "255.0.255.0").ToString())
        ' Prefix lengths 0 and 32 are the two ends of the accepted range; -1 is refused.
        Assert.AreEqual("0.0.0.0", IPAddress.MakeSubnet(0).ToString())
        Assert.AreEqual("255.255.255.255", IPAddress.MakeSubnet(32).ToString())
        Assert.Throws(Of Exception)(Sub() IPAddress.MakeSubnet(-1))
    End Sub

    <Test>
    Public Sub AddressesConvertAndCompare()
        ' 3232235777 = 192·16777216 + 168·65536 + 1·256 + 1, that is, 192.168.1.1.
        Dim address As New IPAddress(3232235777L)
        Assert.AreEqual("192.168.1.1", address.Address)
        Assert.AreEqual({192, 168, 1, 1}, address.AddressBytes)
        Assert.AreEqual(3232235777L, New IPAddress("192.168.1.1").IntegerAddress)
        ' 4294967296 is 2^32, one more than the largest IPv4 address; three bytes are too few for
        ' an address.
        Assert.Throws(Of Exception)(Sub() Call New IPAddress(4294967296L).ToString())
        Assert.Throws(Of Exception)(Sub() Call New IPAddress(New Byte() {1, 2, 3}).ToString())
        ' Equals compares against this type, System.Net.IPAddress, dotted text or the integer
        ' form.
        Assert.IsTrue(address.Equals(New IPAddress("192.168.1.1")))
        Assert.IsTrue(address.Equals(Net.IPAddress.Parse("192.168.1.1")))
        Assert.IsTrue(address.Equals("192.168.1.1"))
        Assert.IsTrue(address.Equals(3232235777L))
        Assert.IsFalse(address.Equals("192.168.1.2"))
    End Sub

    <Test>
    Public Sub LocalNetworksLeaveOutLoopback()
        ' The expected set comes from this machine's interfaces: every non-loopback IPv4 unicast
        ' address must appear as its network.
        Dim found As String() = Network.GetLocalNetworks().Select(Function(net) net.ToString()).ToArray()
        CollectionAssert.DoesNotContain(found, "127.0.0.0/8")
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            For Each unicast As UnicastIPAddressInformation In nic.GetIPProperties().UnicastAddresses
                If unicast.Address.AddressFamily = Net.Sockets.AddressFamily.InterNetwork AndAlso Not Net.IPAddress.IsLoopback(unicast.Address) Then
                    CollectionAssert.Contains(found, New Network(unicast.Address, unicast.IPv4Mask).ToString())
                End If
            Next
        Next
    End Sub
End Class
