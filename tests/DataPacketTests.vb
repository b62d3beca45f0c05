''' <summary>
''' Checks that DataPacket trims a typed line, takes the word after a leading slash as the command
''' or else uses "chat", and throws ArgumentNullException for Nothing or blank input.
''' </summary>
Public Class DataPacketTests
    <Fact>
    Public Sub CommandLineGivesCommandAndArguments()
        Dim packet As New DataPacket("  /msg bob hello there ")
        Assert.Equal("msg", packet.Command)
        ' With a limit of 2, the last piece keeps "hello there" whole.
        Assert.Equal({"bob", "hello there"}, packet(2))
    End Sub

    <Fact>
    Public Sub CommandWithoutArgumentsGivesOneEmptyString()
        Dim packet As New DataPacket("/quit")
        Assert.Equal("quit", packet.Command)
        ' A command with no arguments still gives one empty string.
        Assert.Equal({""}, packet(3))
    End Sub

    <Fact>
    Public Sub LineWithoutSlashIsChat()
        Dim packet As New DataPacket(" hello there ")
        Assert.Equal("chat", packet.Command)
        Assert.Equal({"hello there"}, packet(1))
    End Sub

    <Theory, InlineData(Nothing), InlineData("   ")>
    Public Sub NothingOrBlankLineIsRefused(data As String)
        Assert.Throws(Of ArgumentNullException)(Function() New DataPacket(data))
    End Sub
End Class
