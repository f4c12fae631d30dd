Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The licence check against the stand-in licence server, and the decoding of its replies.
''' </summary>
Public Class LicenseTests

    <Fact>
    Public Sub CheckLicenseReturnsTheServersRefusal()
        Dim Listener As New TcpListener(IPAddress.Loopback, 12000)
        Listener.Start()
        Threading.Tasks.Task.Run(Sub() Global.LicenseServer.Serve(Listener.AcceptTcpClient()))
        Try
            Environment.SetEnvironmentVariable("QUAROTO", "127.0.0.1")
            Assert.Equal("Error, the stand-in licence server refuses CHECK_CONNECTION", License.CheckLicense(Product, pcode))
        Finally
            Environment.SetEnvironmentVariable("QUAROTO", Nothing)
            Listener.Stop()
        End Try
        Assert.Equal("Error, Environmental variable QUAROTO not defined", License.CheckLicense(Product, pcode))
    End Sub

    <Fact>
    Public Sub DecodesTheServersCodes()
        ' A code is hexadecimal less 23, followed by its own length.
        Assert.Equal(22, License.Decode("2D2"))
        ' A return value is the product code plus 132 in hexadecimal, then three length digits.
        Dim RetVal As String = Hex(pcode + 132)
        Assert.True(License.DecodeRetVal(RetVal & "00" & Len(RetVal)))
        Assert.False(License.DecodeRetVal(Hex(pcode + 133) & "00" & Len(RetVal)))
    End Sub
End Class
