''' <summary>
''' Drives the heat exchanger selection form through its button and checks the result grid. Plate
''' models must meet the efficiency and pressure-drop limits and change the supply temperature
''' without changing its moisture. A negative length pins the wheel diameter, and an unreachable
''' efficiency leaves no rows.
''' </summary>
Public Class Form2Tests

    ' Absolute humidity (g/kg) at 1.01325 bar, with the saturation pressure NorvotecClass uses.
    Private Shared Function AbsoluteHumidity(t As Double, rh As Double) As Double
        ' Saturation pressure in Pa comes from an exponential fit and is scaled to kPa; absolute
        ' humidity is then 622·pv/(P − pv) in g/kg.
        Dim pv = rh / 100 * Math.Exp(16.826686 * t / (228.73733 + t) + 6.4075) / 1000
        Return 622 * pv / (101.325 - pv)
    End Function

    <Fact>
    Public Sub ComputeHESelectsPlatesWithinTheLimitsThatWarmTheSupplyWithoutMovingMoisture()
        Using f = Open(Of Form2)()
            f.MINREND.Text = "55"
            f.MAXDP.Text = "200"
            f.Button1.PerformClick()

            Dim found = DataRows(f.RESULTS)
            Assert.NotEmpty(found)
            For Each row In found
                Assert.StartsWith("PHE", CStr(row.Cells("Exchanger model").Value))
                Assert.True(CDbl(row.Cells("Efficiency").Value) >= 55)
                Assert.True(CDbl(row.Cells("Supply Pressure drop").Value) <= 200 And CDbl(row.Cells("Exhaust Pressure drop").Value) <= 200)
                Dim supplyOut = CDbl(row.Cells("Supply Temp out").Value)
                Assert.InRange(supplyOut, -5.0, 22.0)
                Assert.True(CDbl(row.Cells("Height").Value) <= 800)
                Dim rhOut = CDbl(row.Cells("Supply Hum out").Value)
                Assert.True(rhOut < 80)
                ' Only sensible heat moves: the warmed supply must hold the same absolute humidity
                ' as air at -5 °C and 80 %, within 1 %.
                Assert.InRange(AbsoluteHumidity(supplyOut, rhOut), 0.99 * AbsoluteHumidity(-5, 80), 1.01 * AbsoluteHumidity(-5, 80))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AWheelWithANegativeLengthIsSelectedAtThatDiameterOnly()
        Using f = Open(Of Form2)()
            f.TYPE.SelectedIndex = 1
            ' The negative length asks for wheels of that one diameter, so every row must show
            ' 1000 mm.
            f.LENGTH.Text = "-1000"
            f.MAXDP.Text = "0"
            f.MINREND.Text = "0"
            f.Button1.PerformClick()

            Dim found = DataRows(f.RESULTS)
            Assert.NotEmpty(found)
            Assert.All(found, Sub(r) Assert.Equal(1000.0, CDbl(r.Cells("Diameter").Value)))
        End Using
    End Sub

    <Fact>
    Public Sub AMinimumEfficiencyNoModelReachesLeavesTheGridEmpty()
        Using f = Open(Of Form2)()
            f.MINREND.Text = "99"
            f.Button1.PerformClick()
            Assert.Empty(DataRows(f.RESULTS))
        End Using
    End Sub

End Class
