''' <summary>
''' Stand-in for the coil calculation library DBMDLL. A plain engineering estimate of a finned air
''' coil, computed from the COILPARAM slots Form1 writes; not a maker's catalogue.
''' </summary>
Public Class Coil

    Private Const MaxRows As Integer = 12
    Private Const Patm As Double = 101.325
    ' Pressure drop limit (kPa) for choosing circuits where Form1 gives none (refrigerant, steam).
    Private Const FluidDpLimit As Double = 50

    Private pricePath As String

    Public Property CoilDesc As String
    Public Property Capacity As Double
    Public Property AirOutTemperature As Double
    Public Property AirOutHumidity As Double
    Public Property CoilPrice As Double
    Public Property CoilWeight As Double
    Public Property CoilVolume As Double
    Public Property AirPressureDrop As Double
    Public Property LiquidPressureDrop As Double
    Public Property LiquidOutTemperature As Double
    Public Property LiquidVolume As Double
    Public Property LiquidWeight As Double
    Public Property OverallLength As Double
    Public Property OverallHeight As Double
    Public Property OverallWidth As Double
    Public Property AirVelocity As Double
    Public Property LiquidVelocity As Double

    ' Air state of the last Compute: heat removed from the air (kW, negative when heating).
    Private qAir As Double
    Private wetCoil As Boolean

    Public Sub SetPricePathDBM(ByVal path As String)
        pricePath = path
    End Sub

    ''' <summary>
    ''' 0 when done; 1 no price folder, 2 the inputs make no coil, 3 no coil within MaxRows meets
    ''' the target, 4 the liquid temperatures give no flow.
    ''' </summary>
    Public Function ClCoil(ByVal p() As Double) As Short
        If String.IsNullOrEmpty(pricePath) OrElse Not Directory.Exists(pricePath) Then Return 1
        Dim geo As Double() = Geometry(CInt(p(0)))
        If geo Is Nothing OrElse p(5) <= 0 OrElse p(18) <= 0 OrElse p(19) <= 0 Then Return 2
        If p(59) < 1 OrElse p(59) > 3 OrElse (p(59) > 1 AndAlso RefrigerantData(p) Is Nothing) Then Return 2
        Dim tubesPerRow As Integer = Math.Max(1, CInt(Math.Floor(p(19) / geo(0))))
        Dim limit As Double = If(p(59) = 1 AndAlso p(32) > 0, p(32), FluidDpLimit)

        If p(14) > 0 Then
            If p(17) > tubesPerRow Then Return 2
            If p(17) > 0 Then Return If(Compute(p, geo, CInt(p(14)), tubesPerRow, CInt(p(17))), 0S, 4S)
            Return If(ComputeBestCircuits(p, geo, CInt(p(14)), tubesPerRow, limit), 0S, 4S)
        End If

        For rows As Integer = 1 To MaxRows
            If Not ComputeBestCircuits(p, geo, rows, tubesPerRow, limit) Then Return 4
            If LiquidPressureDrop > limit Then Continue For
            If p(21) > 0 Then
                If Capacity >= p(21) Then Return 0
            ElseIf qAir > 0 Then
                If AirOutTemperature <= p(22) Then Return 0
            ElseIf AirOutTemperature >= p(22) Then
                Return 0
            End If
        Next
        Return 3
    End Function

    ' Geometry: tube pitch, row pitch, tube outer diameter (mm), tube wall (mm).
    Private Shared Function Geometry(ByVal code As Integer) As Double()
        Select Case code
            Case 1 : Return {60, 52, 16, 0.5}
            Case 2 : Return {30, 26, 12, 0.4}
            Case 13 : Return {30, 26, 9.52, 0.3}
            Case 94 : Return {40, 34.6, 12.7, 0.4}
        End Select
        Return Nothing
    End Function

    ' Refrigerant: latent heat at 0 °C (kJ/kg), its fall per K, liquid cp, vapour cp (kJ/kgK),
    ' two-phase mean density (kg/m3). Steam's density follows its saturation pressure.
    Private Shared Function RefrigerantData(ByVal p() As Double) As Double()
        If p(45) = 9 OrElse p(65) = 6 Then
            Return {2501, 2.37, 4.19, 2.0, 2 * Pws(p(54)) / (0.4615 * (p(54) + 273.15))}
        End If
        Select Case CInt(p(45))
            Case 4 : Return {198.6, 0.9, 1.4, 1.0, 60}
            Case 12 : Return {212, 1.2, 1.5, 1.1, 55}
            Case 13 : Return {170, 1.2, 1.4, 1.0, 70}
            Case 16 : Return {221, 1.4, 1.7, 1.3, 60}
        End Select
        Return Nothing
    End Function

    ' The fewest circuits whose fluid pressure drop stays within the limit, else the most.
    Private Function ComputeBestCircuits(ByVal p() As Double, ByVal geo() As Double, ByVal rows As Integer, ByVal tubesPerRow As Integer, ByVal limit As Double) As Boolean
        For circuits As Integer = 1 To tubesPerRow
            If Not Compute(p, geo, rows, tubesPerRow, circuits) Then Return False
            If LiquidPressureDrop <= limit Then Exit For
        Next
        Return True
    End Function

    Private Function Compute(ByVal p() As Double, ByVal geo() As Double, ByVal rows As Integer, ByVal tubesPerRow As Integer, ByVal circuits As Integer) As Boolean
        Dim lenM As Double = p(18) / 1000, heightM As Double = p(19) / 1000
        Dim face As Double = lenM * heightM
        Dim di As Double = (geo(2) - 2 * geo(3)) / 1000
        Dim finPitch As Double = If(p(16) > 0, p(16), 2.5)
        Dim velocity As Double = p(5) / 3600 / face

        Dim pvIn As Double = p(2) / 100 * Pws(p(1))
        Dim wIn As Double = 0.622 * pvIn / (Patm - pvIn)
        Dim massDry As Double = p(5) / 3600 * (Patm - pvIn) / (0.287055 * (p(1) + 273.15))

        ' Row UA (kW/K): air film on the fins, fin efficiency from the tube pitch, a factor for the
        ' fluid side.
        Dim glycol As Double = If(p(40) = 1, p(42), 0)
        Dim fluidFactor As Double = If(p(59) = 1, 0.75 * (1 - 0.004 * glycol), If(p(45) = 9 OrElse p(65) = 6, 0.9, 0.85))
        Dim uaRow As Double = 22 * Math.Sqrt(velocity) * (0.9 - 0.004 * geo(0)) * face * 2 * geo(1) / finPitch * fluidFactor / 1000
        Dim eps As Double = 1 - Math.Exp(-rows * uaRow / (massDry * (1.006 + 1.86 * wIn)))

        Dim tubeArea As Double = circuits * Math.PI / 4 * di * di
        Dim circuitLength As Double = rows * tubesPerRow / circuits * lenM
        Dim fluidTemp As Double, outTemp As Double, density As Double, viscosity As Double, fluidVelocity As Double

        If p(59) = 1 Then
            ' Water or ethylene glycol: cp (kJ/kgK), density, viscosity (Pa s) at about 10 °C.
            Dim cp As Double = 4.19 - 0.0195 * glycol
            density = 1000 + 1.4 * glycol
            viscosity = 0.0013 * (1 + 0.05 * glycol)
            Dim massLiquid As Double
            If p(29) > 0 Then
                ' Given flow: find the mean liquid temperature that closes the balance.
                massLiquid = p(29) / 3600000.0 * density
                Dim lo As Double = Math.Min(p(26), p(1)), hi As Double = Math.Max(p(26), p(1))
                For i As Integer = 1 To 60
                    fluidTemp = (lo + hi) / 2
                    AirSide(p, eps, fluidTemp, wIn, massDry)
                    If fluidTemp - (p(26) + qAir / (2 * massLiquid * cp)) > 0 Then hi = fluidTemp Else lo = fluidTemp
                Next
                outTemp = p(26) + qAir / (massLiquid * cp)
            Else
                fluidTemp = (p(26) + p(27)) / 2
                outTemp = p(27)
                AirSide(p, eps, fluidTemp, wIn, massDry)
                If p(27) = p(26) Then Return False
                massLiquid = qAir / (cp * (p(27) - p(26)))
                If massLiquid <= 0 Then Return False
            End If
            LiquidVolume = Math.Round(massLiquid / density * 3600000.0)
            LiquidWeight = Math.Round(massLiquid * 3600, 1)
            fluidVelocity = massLiquid / density / tubeArea
        Else
            ' Refrigerant or steam: latent heat at the fluid temperature, corrected for subcooling
            ' and superheat.
            Dim r As Double() = RefrigerantData(p)
            If p(59) = 2 Then
                fluidTemp = p(56)
                outTemp = p(56) + p(58)
            Else
                fluidTemp = p(54)
                outTemp = p(54) - p(57)
            End If
            AirSide(p, eps, fluidTemp, wIn, massDry)
            Dim effect As Double = r(0) - r(1) * fluidTemp + r(3) * p(58)
            If p(59) = 2 Then
                effect -= r(2) * (p(54) - p(57) - p(56))
            Else
                effect += r(2) * p(57)
            End If
            Dim massFluid As Double = Math.Abs(qAir) / effect
            density = r(4)
            viscosity = 0.00002
            LiquidWeight = Math.Round(massFluid * 3600, 1)
            LiquidVolume = 0
            fluidVelocity = massFluid / density / tubeArea
        End If

        ' Fluid pressure drop: Blasius friction along a circuit plus half a velocity head per bend.
        Dim reynolds As Double = density * fluidVelocity * di / viscosity
        Dim friction As Double = If(reynolds < 2300, 64 / Math.Max(reynolds, 1), 0.316 * reynolds ^ -0.25)
        LiquidPressureDrop = Math.Round((friction * circuitLength / di + 0.5 * rows * tubesPerRow / circuits) * density * fluidVelocity ^ 2 / 2 / 1000, 2)
        LiquidVelocity = Math.Round(fluidVelocity, 2)
        LiquidOutTemperature = Math.Round(outTemp, 2)

        ' Air side: pressure drop per row grows with velocity and finer fins, more on a wet coil.
        AirVelocity = Math.Round(velocity, 2)
        AirPressureDrop = Math.Round(rows * 2.6 * (60 / geo(0)) ^ 0.3 * velocity ^ 1.75 * (2.5 / finPitch) ^ 0.6 * If(wetCoil, 1.4, 1), 1)

        ' Copper tubes, aluminium fins 0.12 mm thick, steel casing 1.5 mm.
        Dim depth As Double = rows * geo(1) / 1000
        Dim tubeLength As Double = rows * tubesPerRow * (lenM + 0.05)
        Dim tubes As Double = tubeLength * Math.PI * (geo(2) - geo(3)) / 1000 * geo(3) / 1000 * 8900
        Dim fins As Double = lenM * 1000 / finPitch * (heightM * depth - rows * tubesPerRow * Math.PI / 4 * (geo(2) / 1000) ^ 2) * 0.00012 * 2700
        Dim casing As Double = 2 * (lenM + heightM) * (depth + 0.05) * 0.0015 * 7850
        CoilWeight = Math.Round(tubes + fins + casing, 1)
        CoilVolume = Math.Round(tubeLength * Math.PI / 4 * di * di, 5)
        Dim surcharge As Double() = {1.0, 1.1, 1.25}
        CoilPrice = Math.Round(CoilWeight * p(51) * surcharge(Math.Min(2, Math.Max(0, CInt(p(77))))), 2)

        OverallLength = p(18) + 200
        OverallHeight = p(19) + 60
        OverallWidth = Math.Round(depth * 1000 + 40)
        Dim geometryName As String = If(p(0) = 1, "P60", If(p(0) = 2, "P3012", If(p(0) = 13, "P30", "P40")))
        CoilDesc = String.Format("{0} {1}R {2}C {3}x{4} fin {5} mm", geometryName, rows, circuits, p(18), p(19), finPitch)
        Return True
    End Function

    ''' <summary>
    ''' Outlet air from the row efficiency against the fluid temperature. Cooling below the inlet dew
    ''' point moves the humidity by the same efficiency toward saturation at the fluid temperature.
    ''' </summary>
    Private Sub AirSide(ByVal p() As Double, ByVal eps As Double, ByVal fluidTemp As Double, ByVal wIn As Double, ByVal massDry As Double)
        Dim tOut As Double = p(1) - eps * (p(1) - fluidTemp)
        Dim wSurface As Double = 0.622 * Pws(fluidTemp) / (Patm - Pws(fluidTemp))
        Dim wOut As Double = wIn
        wetCoil = fluidTemp < p(1) AndAlso wSurface < wIn
        If wetCoil Then wOut = wIn - eps * (wIn - wSurface)
        qAir = massDry * (Enthalpy(p(1), wIn) - Enthalpy(tOut, wOut))
        Capacity = Math.Round(Math.Abs(qAir), 2)
        AirOutTemperature = Math.Round(tOut, 1)
        AirOutHumidity = Math.Round(Patm * wOut / (0.622 + wOut) / Pws(tOut) * 100, 1)
    End Sub

    Private Shared Function Enthalpy(ByVal t As Double, ByVal w As Double) As Double
        Return 1.006 * t + w * (2501 + 1.86 * t)
    End Function

    ' Saturation pressure of water (kPa), Magnus form.
    Private Shared Function Pws(ByVal t As Double) As Double
        Return 0.61094 * Math.Exp(17.625 * t / (t + 243.04))
    End Function

End Class
