''' <summary>The jobs that send to the encoder, each through Form1's own buttons, menus and timers.</summary>
Public Class SendTests

    <Fact> Sub SendAllWritesPreambleThenPSAndRT()
        Dim F = Start()
        Sent()
        F.cmdSendEnc.PerformClick()
        Dim Data = Sent()
        Assert.Equal(4 + 1 + 416 + 1664, Data.Length)
        Assert.Equal({0, 0, 0, 0, 173}, Data.Take(5).Select(Function(X) CInt(X)))
        Assert.True(Data.Skip(5).All(Function(X) X <= 3))
        Assert.Equal("RADIO   ", PSOf(Data, 5))
        Assert.Equal(&H23A5, Blocks(Data, 5, 416)(0) >> 10)
        F.Close()
    End Sub

End Class
