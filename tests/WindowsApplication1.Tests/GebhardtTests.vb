Imports System.Globalization

Public Class GebhardtTests

    Private Shared Function Value(grid As DataGridView, column As String, row As Integer) As Double
        ' Grid cells hold text, parsed with the invariant culture so a dot decimal reads the same
        ' under any regional setting.
        Return Double.Parse(CStr(grid.Item(column, row).Value), CultureInfo.InvariantCulture)
    End Function

    Private Shared Function FanRows(f As GEBHARDT) As Integer
        Return DataRows(f.RESULTS).Count
    End Function

    <Fact>
    Public Sub SelectFansListsFansThatReachTheDutyWithinTheirLimits()
        Using f = Open(Of GEBHARDT)()
            f.Button1.PerformClick()

            Assert.True(FanRows(f) > 0)
            For row = 0 To FanRows(f) - 1
                ' With the form's defaults, every row must be of series RDH 00 at a volume of
                ' exactly 5000, run no faster than its NV_MAX, and have NENNLEISTUNG at least its
                ' PW.
                Assert.Equal("RDH 00", f.RESULTS.Item("BAUREIHE", row).Value)
                Assert.Equal(5000.0, Value(f.RESULTS, "V", row))
                Assert.True(Value(f.RESULTS, "DREHZAHL", row) <= Value(f.RESULTS, "NV_MAX", row))
                Assert.True(Value(f.RESULTS, "NENNLEISTUNG", row) >= Value(f.RESULTS, "PW", row))
            Next
        End Using
    End Sub

    ' The last E2 fan has many belts; the E4 fan of size 355 has two, a reply shorter than the
    ' 1000 characters GetTransmission passes first.
    <Theory>
    <InlineData(1, Nothing)>
    <InlineData(2, "355")>
    Public Sub SelectTransmissionGivesBeltsWhoseRatioTurnsTheMotorSpeedIntoTheCurrentFansSpeed(execution As Integer, size As String)
        Using f = Open(Of GEBHARDT)()
            f.EXEC.SelectedIndex = execution
            f.Button1.PerformClick()
            ' With no size the last row is taken, otherwise the first row whose BAUGROESSE
            ' matches; that fan is made the current row before Button2 is clicked.
            Dim fan = If(size Is Nothing, FanRows(f) - 1, Enumerable.Range(0, FanRows(f)).First(Function(r) CStr(f.RESULTS.Item("BAUGROESSE", r).Value) = size))
            f.RESULTS.CurrentCell = f.RESULTS.Item(0, fan)
            f.Button2.PerformClick()

            Dim belts = DataRows(f.BELTS).Count
            Assert.True(belts > 0)
            Dim fanSpeed = Value(f.RESULTS, "DREHZAHL", fan), motorSpeed = Value(f.RESULTS, "NENNDREHZAHL", fan)
            For belt = 0 To belts - 1
                Assert.InRange(motorSpeed / Value(f.BELTS, "I", belt), 0.91 * fanSpeed, 1.09 * fanSpeed)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SearchFanRefusesAnUnknownTypeAndAnExecutionOutOfRange()
        Dim unknownType As New inputFan With {.type = 3, .exec = 1, .volume = 5000, .pressure = 500}
        ' Type 3 is refused with -1, and an execution of 4 with -2.
        Assert.Equal(-1L, New GebhardtClass().SearchFan(unknownType))
        Dim badExecution As New inputFan With {.type = GebhardtClass.TypeFan.plugfan, .exec = 4, .volume = 5000, .pressure = 500}
        Assert.Equal(-2L, New GebhardtClass().SearchFan(badExecution))
    End Sub

    <Fact>
    Public Sub APlugFanSearchRunsItsThreeMotorRangePasses()
        Using f = Open(Of GEBHARDT)()
            f.TYPE.SelectedItem = "Plug fan"
            f.Button1.PerformClick()

            Dim motors = Enumerable.Range(0, FanRows(f)).Select(Function(r) CStr(f.RESULTS.Item("MOTORNUMMER", r).Value)).ToList()
            Assert.Contains("1011", motors)
            Assert.Contains("1112", motors)
            ' Besides motors 1011 and 1112, at least one other motor must appear, so all three
            ' passes produced rows.
            Assert.Contains(motors, Function(m) m <> "1011" And m <> "1112")
        End Using
    End Sub

    <Fact>
    Public Sub NoBeltForAFanSpeedAboveItsMaximumEmptiesTheBeltGrid()
        Using f = Open(Of GEBHARDT)()
            f.Button1.PerformClick()
            f.Button2.PerformClick()
            Assert.NotNull(f.BELTS.DataSource)

            Dim fan = f.RESULTS.CurrentRow.Index
            ' The selected fan's speed is overwritten with 110 % of its NV_MAX, written with the
            ' invariant culture so Value reads it back; selecting belts again must then unbind and
            ' empty the belt grid.
            f.RESULTS.Item("DREHZAHL", fan).Value = (Value(f.RESULTS, "NV_MAX", fan) * 1.1).ToString(CultureInfo.InvariantCulture)
            f.Button2.PerformClick()
            Assert.Null(f.BELTS.DataSource)
            Assert.Equal(0, f.BELTS.RowCount)
        End Using
    End Sub

End Class
