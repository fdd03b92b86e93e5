' The encodings every frame to the box rests on, and the split of a received batch into packets.
Public Class RuleTests

    Private Shared Function LowHigh(value As Integer) As Integer()
        SortLowHigh(value)
        Return {High_Num, Low_Num}
    End Function

    Private Shared Function Plain(value As Integer) As Integer()
        SortInteger(value)
        Return {High_Num, Low_Num}
    End Function

    ' Times go out as 0x10000 - 4 * t, read back by readLowHigh; the carry case is a multiple of 64.
    <Fact>
    Public Sub SortLowHighSendsTheInvertedQuadrupleAndReadsBack()
        Assert.Equal({&HF8, &H30}, LowHigh(500))
        Assert.Equal(500, readLowHigh(&HF8, &H30))
        Assert.Equal({&HFF, &H0}, LowHigh(64))
    End Sub

    ' Block time and early start go out as plain high and low bytes, low plus one with carry.
    <Fact>
    Public Sub SortIntegerAddsOneToTheLowByteWithCarry()
        Assert.Equal({&H0, &H65}, Plain(100))
        Assert.Equal({&H1, &H0}, Plain(255))
    End Sub

    ' A print delay goes out as tens and units (units in the high nibble) less the pulse width,
    ' and read_PdelaysHL gives it back, below 16 ms and from 16 ms up; a zero delay gives no
    ' negative byte.
    <Fact>
    Public Sub PrintDelaySplitsIntoTensAndUnitsAndReadsBack()
        Sort_PdelaysHL(60, 1)
        Assert.Equal({5, &H90}, {unit_pdcount, unit_pdremain})
        Assert.Equal(60, read_PdelaysHL(CByte(unit_pdcount), CByte(unit_pdremain), 1))
        Sort_PdelaysHL(12, 2)
        Assert.Equal({0, &HA0}, {unit_pdcount, unit_pdremain})
        Assert.Equal(12, read_PdelaysHL(CByte(unit_pdcount), CByte(unit_pdremain), 2))
        Sort_PdelaysHL(0, 1)
        Assert.Equal({0, 0}, {unit_pdcount, unit_pdremain})
    End Sub

    ' Standby in the high nibble, pulse width in the low one, and back.
    <Fact>
    Public Sub StandbyAndPulseWidthShareOneByte()
        unit_Stdby(2) = 3
        unit_PulseW(2) = 5
        Sort_Stdby_Pwidth(2)
        Assert.Equal(&H35, StdbyPwidth(2))
        sort_pulse_width_stdby(&H29, 2)
        Assert.Equal({2, 9}, {unit_Stdby(2), unit_PulseW(2)})
    End Sub

    ' A count goes out as 256 - count; 0 and 256 up count as 1.
    <Fact>
    Public Sub ExternalCountIsSentAsItsComplement()
        Assert.Equal(CByte(252), sort_extCount(4))
        Assert.Equal(CByte(255), sort_extCount(0))
        Assert.Equal(CByte(255), sort_extCount(256))
    End Sub

    ' A batch holding several packets is split at each 7F and every packet is acted on in turn.
    <Fact>
    Public Sub ABatchIsSplitAtEach7F()
        OnUi(Sub()
                 Connected()
                 Dim batch As Byte() = {&HBD, &HBD, &H31, &H32, &H7F, &H58, &H7F, &H5A, &H7F, &HBA, &H7F}
                 batch.CopyTo(Main().RXArray, 0)
                 Main().total_bytes = batch.Length
                 Main().serial_port_text.Text = ""
                 Main().serial_port_text.Text = "R"
                 Assert.Equal({5, 2, 2, 2}, {Main().buf1_count, Main().buf2_count, Main().buf3_count, Main().buf4_count})
                 Assert.Equal(-1, Master_Busy)
                 Assert.Equal("Timer 1 updated in master ok", Main().ToolStripStatusLabel1.Text)
             End Sub)
    End Sub

End Class
