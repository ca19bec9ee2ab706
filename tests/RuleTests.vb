''' <summary>The rules the features rest on: check words, the PS groups' blocks, the field checks and accents.</summary>
Public Class RuleTests

    ''' <summary>What a receiver finds for a block: its remainder by the RDS generator x^10+x^8+x^7+x^5+x^4+x^3+1.</summary>
    Private Function Syndrome(ByVal Block As Long) As Long
        ' From bit 25 down to 10, each set bit is cleared by XORing in the 11-bit generator 5B9
        ' hex shifted to align with it, leaving a remainder of at most 10 bits.
        For I = 25 To 10 Step -1
            If (Block >> I And 1) = 1 Then Block = Block Xor (&H5B9L << (I - 10))
        Next
        Return Block
    End Function

    <Fact> Sub EveryBlockCarriesTheCheckWordOfItsOffset()
        Dim F = Start()
        Sent()
        F.cmdSendEnc.PerformClick()
        F.cmdTestTime.PerformClick()
        Dim Data = Sent()
        ' The syndromes expected for offsets A, B, C and D, picked by a block's place in its
        ' group, I Mod 4.
        Dim Offsets = {&HFC, &H198, &H168, &H1B4}
        ' PS starts at 5, RT at 421, and time at 2090, after Send All's 2085 bytes and the time
        ' frame's own 5-byte lead.
        For Each Part In {(5, 416), (421, 1664), (2090, 104)}
            For Each Bit In {0, 1}
                Dim B = Blocks(Data, Part.Item1, Part.Item2, Bit)
                For I = 0 To B.Length - 1
                    Assert.Equal(Offsets(I Mod 4), Syndrome(B(I)))
                Next
            Next
        Next
        F.Close()
    End Sub

    <Fact> Sub PSGroupsCarryTheAFsAndDIInTheirPlaces()
        Dim F = Start()
        ' Group 1's block C has a high byte of 224 plus the AF count, then frequency codes (f -
        ' 87.5) / 0.1, so 99.5 gives 120, 101.1 gives 136 and 88 gives 5; 205 fills empty places,
        ' and -1 skips group 2.
        For Each AF In {({"", "", ""}, &HE0CD, -1), ({"99.5", "101.1", ""}, 226 * 256 + 120, 136 * 256 + 205),
                        ({"99.5", "101.1", "88"}, 58232, 136 * 256 + 5)}
            F.txtAF1.Text = AF.Item1(0)
            F.txtAF2.Text = AF.Item1(1)
            F.txtAF3.Text = AF.Item1(2)
            Sent()
            F.btnNormal.PerformClick()
            Dim B = Blocks(Sent(), 5, 416).Select(Function(X) X >> 10).ToArray()
            Assert.Equal(AF.Item2, B(2))
            If AF.Item3 >= 0 Then Assert.Equal(AF.Item3, B(6))
            Assert.Equal(&HCDCD, B(10))
            ' Bit 2 of block B is set only in the fourth group, carrying DI 1.
            Assert.Equal({0, 0, 0, 4}, {B(1) And 4, B(5) And 4, B(9) And 4, B(13) And 4})
            ' Group 4's block B: TP 1 at 1024, PTY 10 times 32, MS 1 at 8, DI at 4, segment 3: 8 +
            ' 320 + 1024 + 3 + 4 = 1359.
            Assert.Equal(1 * 8 + 10 * 32 + 1024 + 3 + 4, B(13))
        Next
        F.Close()
    End Sub

    <Fact> Sub FieldsAreCheckedOnLeaving()
        Dim F = Start()
        For Each Field In {(F.txtPICode, "123|12G4", "23a5"), (F.txtPTY, "3x|32", "31|"), (F.txtMS, "x|2", "1"),
                           (F.txtDI, "2", "0"), (F.txtTP, "2", "1"), (F.txtAF1, "87.4|108.1|9x.5", "87.5|108|"),
                           (F.txtAF2, "87.4", ""), (F.txtAF3, "87.4", ""), (F.txtAF4, "87.4", ""),
                           (F.txtAF5, "87.4", ""), (F.txtAF6, "87.4", ""), (F.txtAF7, "a", "")}
            ' Bad values come first, good ones after; splitting "31|" also yields an empty string,
            ' which must pass.
            For Each Value In Field.Item2.Split("|"c).Concat(Field.Item3.Split("|"c))
                ' chyba is cleared before each value, so only this Leave can set it.
                F.chyba = False
                Field.Item1.Text = Value
                Raise(Field.Item1, "Leave")
                ' chyba must be set exactly for the bad values: PI codes of wrong length or not
                ' hex, AFs outside 87.5 to 108 or not numbers, and 2 for MS, DI and TP; lowercase
                ' hex passes.
                Assert.True(F.chyba = Field.Item2.Split("|"c).Contains(Value), Field.Item1.Name & " " & Value)
            Next
        Next
        F.Close()
    End Sub

    <Fact> Sub AccentsAreRemoved()
        Dim F = Start()
        ' Lower- and upper-case Czech letters both map to plain letters.
        Assert.Equal("Prilis zlutoucky kun upel dabelske ody, PRILIS ZLUTOUCKY KUN UPEL DABELSKE ODY",
                     F.RemoveDiacriticMarks("Příliš žluťoučký kůň úpěl ďábelské ódy, PŘÍLIŠ ŽLUŤOUČKÝ KŮŇ ÚPĚL ĎÁBELSKÉ ÓDY"))
        F.Close()
    End Sub

End Class
