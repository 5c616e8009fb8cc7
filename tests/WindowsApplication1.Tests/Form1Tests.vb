Imports System.Globalization
Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens a form the way the program runs: from its output folder, where DBM and the native
''' stand-ins lie.
''' </summary>
Public Module FormRunner
    ''' <summary>
    ''' Changes to the test output folder first so the form's relative file paths resolve there;
    ''' Show and DoEvents let its load-time work run before the test types into it. The caller
    ''' disposes the form with Using.
    ''' </summary>
    Public Function Open(Of T As {Form, New})() As T
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Dim f As New T
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' The grid's rows, less the empty row kept for a new entry.
    Public Function DataRows(grid As DataGridView) As List(Of DataGridViewRow)
        Return grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
    End Function
End Module

Public Class Form1Tests

    ' Moist air enthalpy (kJ/kg dry air) from temperature and relative humidity at 101.325 kPa.
    Private Shared Function HumidityRatio(t As Double, rh As Double) As Double
        ' Vapour pressure is relative humidity times the Magnus saturation pressure; at 30 °C and
        ' 60 % that is about 0.60 × 4.24 = 2.54 kPa, giving a humidity ratio near 0.0160 kg/kg.
        Dim pv = rh / 100 * 0.61094 * Math.Exp(17.625 * t / (t + 243.04))
        Return 0.622 * pv / (101.325 - pv)
    End Function

    Private Shared Function Enthalpy(t As Double, rh As Double) As Double
        ' At 30 °C and 60 % this gives about 30.2 + 0.0160 × 2556.8 ≈ 71.1 kJ/kg.
        Dim w = HumidityRatio(t, rh)
        Return 1.006 * t + w * (2501 + 1.86 * t)
    End Function

    <Fact>
    Public Sub ComputeCoilSizesALiquidCoilWhoseCapacityClosesTheAirEnergyBalance()
        Using f = Open(Of Form1)()
            f.AIRVOL.Text = "10000"
            f.TGIN.Text = "30"
            f.HUMGIN.Text = "60"
            f.TGOUT.Text = "17"
            f.Button1.PerformClick()

            Dim capacity = Double.Parse(f.KWOUT.Text)
            ' The outlet box is read as temperature and humidity split at the hyphen, with °C and
            ' % stripped.
            Dim outAir = f.OUTAIR.Text.Replace("°C", "").Replace("%", "").Split("-"c)
            Dim tOut = Double.Parse(outAir(0).Trim()), rhOut = Double.Parse(outAir(1).Trim())
            Assert.True(tOut <= 17 And tOut > 7, f.OUTAIR.Text)

            ' Turns the humidity ratio back into vapour pressure, pv = w·P/(0.622 + w), about 2.54
            ' kPa here.
            Dim pv = HumidityRatio(30, 60) * 101.325 / (0.622 + HumidityRatio(30, 60))
            ' Dry air mass flow comes from the volume flow and the dry-air partial pressure at 30
            ' °C: 2.778 m3/s × 98.78 / 87.02 ≈ 3.15 kg/s.
            Dim massDry = 10000 / 3600 * (101.325 - pv) / (0.287055 * 303.15)
            ' Capacity must equal dry air flow times the enthalpy drop within 2 %, which leaves
            ' room for the rounded outlet values that drop is built from.
            Assert.InRange(capacity, 0.98 * massDry * (Enthalpy(30, 60) - Enthalpy(tOut, rhOut)), 1.02 * massDry * (Enthalpy(30, 60) - Enthalpy(tOut, rhOut)))
            ' The water flow carries the same heat over its 7 to 12 °C rise.
            Dim liquid = f.LIQOUT.Text.Split("-"c)
            Assert.Equal("12°C", liquid(0).Trim())
            Dim flow = Double.Parse(liquid(1).Replace("dm3/h", "").Trim())
            ' Litres per hour over 3600 approximate kg/s of water; times 4.19 kJ/kgK and the 5 K
            ' rise, this must equal the capacity within 1 %.
            Assert.InRange(flow / 3600 * 4.19 * 5, 0.99 * capacity, 1.01 * capacity)
            For Each result In {f.CoilType, f.PRICE, f.WEIGHT, f.INTVOL, f.DPAIR, f.DPLIQ, f.OUTDIM, f.VELAIR, f.VELLIQ}
                Assert.NotEqual(".", result.Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ACoilCheckUsesTheGivenRowsAndCircuitsInsteadOfTheTargets()
        Using f = Open(Of Form1)()
            f.KWREQ.Text = "5000"
            f.NR.Text = "3"
            f.NC.Text = "8"
            ' The 5000 kW target is left unmet on purpose: the description must still name the
            ' given 3 rows and 8 circuits.
            f.Button1.PerformClick()
            Assert.Contains(" 3R 8C ", f.CoilType.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CoilTypeSwitchesTheLiquidAndRefrigerantFieldsAndTheirDefaults()
        Using f = Open(Of Form1)()
            Assert.True(f.TLIN.Enabled And f.DPMAX.Enabled And Not f.LIQUIDTYPE.Enabled And Not f.CONDTEMP.Enabled)

            f.CALCTYPE.SelectedItem = "Direct Expansion"
            Assert.True(f.LIQUIDTYPE.Enabled And f.EVAPTEMP.Enabled And Not f.TLIN.Enabled And Not f.GLIC.Enabled)
            Assert.Equal({"25", "-5", "5", "5", "3,0"}, {f.CONDTEMP.Text, f.EVAPTEMP.Text, f.SUBCOOL.Text, f.SUPERHEAT.Text, f.PAL.Text})

            f.CALCTYPE.SelectedItem = "Condenser"
            Assert.True(f.CONDTEMP.Enabled And Not f.EVAPTEMP.Enabled And Not f.LIQVOL.Enabled)
            Assert.Equal("40", f.CONDTEMP.Text)

            f.CALCTYPE.SelectedItem = "Liquid"
            Assert.True(f.TLIN.Enabled And f.LIQVOL.Enabled And Not f.LIQUIDTYPE.Enabled And Not f.SUPERHEAT.Enabled)
            Assert.Equal("Water", f.LIQUIDTYPE.SelectedItem)
        End Using
    End Sub

    <Fact>
    Public Sub LiquidTypeSteamMakesACondenserAndWaterIsNoRefrigerant()
        Using f = Open(Of Form1)()
            f.LIQUIDTYPE.SelectedItem = "Steam"
            Assert.Equal("Condenser", f.CALCTYPE.SelectedItem)
            Assert.Equal("120", f.CONDTEMP.Text)
            Assert.False(f.EVAPTEMP.Enabled)

            f.CALCTYPE.SelectedItem = "Direct Expansion"
            f.LIQUIDTYPE.SelectedItem = "Water"
            Assert.Equal("R407c", f.LIQUIDTYPE.Text)
        End Using
    End Sub

End Class
