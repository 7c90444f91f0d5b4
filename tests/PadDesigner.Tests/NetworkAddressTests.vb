' The address checks of the control library (clsJalneRoCommon); the program itself does not call them.
Public Class NetworkAddressTests
    <Fact>
    Public Sub IPAddressMustBeIPv4()
        ' Four dotted parts, each from 0 to 255, are accepted.
        Assert.True(JalneRoControlLibrary.clsJalneRoCommon.IPAddressExtensions.ValidIPAddress("192.168.1.20"))
        ' A part above 255 is refused, as is an IPv6 address.
        Assert.False(JalneRoControlLibrary.clsJalneRoCommon.IPAddressExtensions.ValidIPAddress("192.168.1.300"))
        Assert.False(JalneRoControlLibrary.clsJalneRoCommon.IPAddressExtensions.ValidIPAddress("fe80::1"))
    End Sub

    <Fact>
    Public Sub SubnetMaskMustBeContiguousOnes()
        Assert.True(JalneRoControlLibrary.clsJalneRoCommon.IPAddressExtensions.ValidSubnetMask("255.255.255.0"))
        Assert.False(JalneRoControlLibrary.clsJalneRoCommon.IPAddressExtensions.ValidSubnetMask("255.0.255.0"))
        Assert.False(JalneRoControlLibrary.clsJalneRoCommon.IPAddressExtensions.ValidSubnetMask("0.255.255.255"))
        Assert.False(JalneRoControlLibrary.clsJalneRoCommon.IPAddressExtensions.ValidSubnetMask("255.255.255.255"))
    End Sub
End Class
