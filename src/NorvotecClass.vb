' Collects heat-exchanger selection inputs into a 50-slot Double array through setter calls, hands
' that array to the native sirelib.dll selection routine, and copies each candidate's outputs and
' model name into one DataTable in the public results DataSet. InitCalculation must run first,
' because it zeroes every slot, writes defaults and fills the captions ClExchangers uses for the
' table's columns. Several setters write the same slots, so the last call wins and call order
' matters. Humidity is converted from relative to g/kg on input and back to relative on output.
' vInp(0), set by SetRecType, picks the layout that changes defaults, row filtering and which
' output columns get values.
Imports System.Runtime.InteropServices

Public Class NorvotecClass

    ''' <summary>
    ''' Slot positions are shared with the native library, which receives vInp(0) by reference from
    ''' SelectRec.
    ''' </summary>
    Dim vInp(49) As Double
    ''' <summary>
    ''' Built with its columns on the first ClExchangers call; later calls only clear the rows, so
    ''' the column layout stays fixed.
    ''' </summary>
    Public results As DataSet

    Dim col(13) As String
    ''' <summary>
    ''' Returns absolute humidity in g/kg from temperature, relative humidity in percent and
    ''' pressure in bar. Humidity 0 gives 0, above 100 is clamped to 100, below 0 gives -99.
    ''' </summary>
    Private Function ClUmAss(ByVal Temp As Double, ByVal Hum As Double, ByVal Press As Double)
        If (Hum = 0) Then Return 0
        If (Hum > 100) Then Hum = 100
        If (Hum < 0) Then Return -99.0
        Dim TempP As Double
        Dim press_sat As Double
        Dim umass As Double
        TempP = ClPresSat(Temp)
        press_sat = TempP * Hum / 100
        ' Bar is turned into kPa (×100) to match ClPresSat; at 20 °C and 50 % this gives 1.173 /
        ' 100.152 × 0.622 ≈ 0.00729, so about 7.29 g/kg.
        umass = 0.622 * press_sat / (Press * 100 - press_sat)
        ClUmAss = umass * 1000
    End Function

    Private Function ClPresSat(ByVal Temp As Double)
        ' Saturation pressure in kPa; 2.71828 stands in for e.
        ClPresSat = (16.826686 * Temp / (228.73733 + Temp) + 6.4075)
        ' At 20 °C the exponent is about 7.760, giving roughly 2.35 kPa.
        ClPresSat = (2.71828 ^ (ClPresSat) / 1000)
    End Function

    ''' <summary>
    ''' Inverse of ClUmAss: 7.29 g/kg at 20 °C and 1.013 bar gives 101.3 × 0.00729 / 0.62929 ≈ 1.17
    ''' kPa, which is about 50 % of 2.35 kPa; results above 100 are not clamped.
    ''' </summary>
    Private Function ClUmRel(ByVal tg As Double, ByVal x As Double, ByVal pres As Double)
        Dim PresP, PresU As Double
        x = x / 1000
        'tg = temperatura bulbo secco
        PresP = ClPresSat(tg)
        PresU = (pres * 100 * x / (0.622 + x))
        ClUmRel = PresU / PresP * 100
    End Function

    ''' <summary>
    ''' ClExchangers treats the return value as the number of candidates, read back as positions 1
    ''' to that count.
    ''' </summary>
    Public Declare Function SelectRec Lib "sirelib.dll" (ByRef inp As Double) As Integer
    Public Declare Function GetRecResults Lib "sirelib.dll" (ByVal pos As Short, ByRef ris As Double) As Integer
    Public Declare Unicode Function RecModelInfoA Lib "sirelib.dll" (ByVal pos As Integer, ByVal code As String) As String
    Public Declare Unicode Function RecModelInfoB Lib "sirelib.dll" (ByVal pos As Integer, <MarshalAs(UnmanagedType.BStr)> ByRef code As String) As Integer
    Public Declare Function RecModelInfoS Lib "sirelib.dll" (ByVal pos As Integer, ByVal code As String)


    Public Sub SetSupplyData(q As Double, temp As Double, hum As Double)

        ' Flow is scaled by 1.2 / 1.29275 before it is passed on.
        ' Humidity always uses 1.01325 bar.
        vInp(5) = q * 1.2 / 1.29275
        vInp(6) = 1.01325
        vInp(7) = temp
        ' Relative humidity is stored as g/kg at the same fixed pressure; for example, q = 1000 is
        ' stored as about 928.3.
        vInp(8) = ClUmAss(temp, hum, 1.01325)
    End Sub

    ''' <summary>
    ''' Same conversions as SetSupplyData, written to slots 1–4.
    ''' </summary>
    Public Sub SetExhaustData(q As Double, temp As Double, hum As Double)
        vInp(1) = q * 1.2 / 1.29275
        vInp(2) = 1.01325
        vInp(3) = temp
        vInp(4) = ClUmAss(temp, hum, 1.01325)
    End Sub
    ''' <summary>
    ''' Types 2 and 3 ignore mat and write fixed values, and any other type changes nothing; call
    ''' this after SetRecType, which also writes slots 19 and 33.
    ''' </summary>
    Public Sub SetMaterial(mat As Integer, type As Integer)
        If type = 0 Then
            vInp(33) = mat
        ElseIf type = 1 Then
            vInp(19) = mat
        ElseIf type = 2 Then
            vInp(19) = 6
        ElseIf type = 3 Then
            vInp(19) = 5
        End If
    End Sub
    ''' <summary>
    ''' Type 0 only sets the layout flag and keeps the InitCalculation defaults, while any other
    ''' type also overwrites slots 10, 19 and 21–33, including the value from SetFinsPitchPlate.
    ''' </summary>
    Public Sub SetRecType(Type As Integer)
        If Type = 0 Then
            vInp(0) = 2
        Else
            vInp(0) = 1
            vInp(10) = 10

            If Type = 2 Then
                vInp(19) = 6
                vInp(10) = 17
            End If
            If Type = 3 Then
                vInp(19) = 5
                vInp(10) = 17
            End If
            vInp(21) = 0
            vInp(22) = 0
            vInp(23) = 3
            vInp(24) = 2
            vInp(26) = 1
            vInp(27) = 0
            vInp(28) = 1
            vInp(29) = 0
            vInp(32) = 1
            vInp(33) = 1
        End If
    End Sub

    ''' <summary>
    ''' SetFinsPitchWheel later resets this slot to 0.
    ''' </summary>
    Public Sub SetSealing(seal As Integer)
        If seal = 0 Then
            vInp(34) = 2
        Else
            vInp(34) = 7
        End If
    End Sub
    Public Sub SetVariableDrive(Control As Integer)
        If Control = 0 Then
            vInp(25) = 1
        Else
            vInp(25) = 2
        End If
    End Sub
    Public Sub SetBypass(byp As Integer)

        If byp = 0 Then
            vInp(36) = 0
            vInp(37) = 0
        Else
            vInp(36) = 1
            vInp(37) = 2
        End If
    End Sub

    ''' <summary>
    ''' SetFinsPitchWheel zeroes slot 16, so call this after it.
    ''' </summary>
    Public Sub SetSelectionParameter(minrend As Integer, maxdp As Double)
        vInp(17) = minrend
        vInp(16) = maxdp
    End Sub

    ''' <summary>
    ''' Clears everything set earlier, so it must come before all the other setters.
    ''' </summary>
    Public Sub InitCalculation()
        For i As Integer = 0 To 49
            vInp(i) = 0
        Next
        col(0) = "Supply Temp out"
        col(1) = "Supply Hum out"
        col(2) = "Supply Pressure drop"
        col(3) = "Exhaust Temp out"
        col(4) = "Exhaust Hum out"
        col(5) = "Exhaust Pressure drop"
        col(6) = "Weight"
        col(7) = "Price"
        col(8) = "Total Length"
        col(9) = "Efficiency"
        col(10) = "Height"
        col(11) = "Capacity"
        col(12) = "Bypass length"
        col(13) = "Diameter"

        vInp(0) = 2

        vInp(12) = 0
        vInp(13) = 1

        vInp(18) = 1
        vInp(20) = 1.01325
        vInp(21) = 0

        vInp(32) = -1
        vInp(34) = 2
        vInp(35) = 2
        vInp(43) = 1
        vInp(38) = 0
        vInp(39) = 0
        vInp(40) = 0
        vInp(41) = 0
        vInp(42) = 0
        vInp(44) = 0
    End Sub

    ''' <summary>
    ''' Clearing slot 9 cancels SetDiameter; the length in slot 15 also drives the row filter in
    ''' ClExchangers.
    ''' </summary>
    Public Sub SetDimension(len As Double, height As Double)
        vInp(14) = height
        vInp(15) = len
        vInp(9) = 0
    End Sub

    Public Sub SetDiameter(diam As Integer)
        ' Stored negated in the same slot SetDimension clears, so 800 becomes -800 and whichever
        ' call runs last wins.
        vInp(9) = -diam
    End Sub

    Public Sub SetFinsPitchPlate(fp As Double)
        ' 0 maps to -1, the InitCalculation default.
        If fp = 0 Then fp = -1
        vInp(32) = fp
    End Sub
    Public Sub SetFinsPitchWheel(fp As Double)
        ' Values outside 0–3 become 0; it also zeroes the dimension, pressure-drop and sealing
        ' slots, so set those afterwards.
        If fp < 0 Or fp > 3 Then fp = 0
        vInp(11) = fp
        vInp(14) = 0
        vInp(15) = 0
        vInp(16) = 0
        vInp(34) = 0
        vInp(35) = 0
        vInp(43) = 0
    End Sub

    Public Sub ClExchangers()

        Dim vOutput(49) As Double
        Dim code As String
        Dim t As DataRow
        Dim i, nrec As Integer

        ' Runs the selection on the current inputs before any results are read.
        nrec = SelectRec(vInp(0))
        If IsNothing(results) Then
            results = New DataSet
            results.Tables.Add(New DataTable())
            Dim x As DataColumn = New DataColumn
            x.DataType = GetType(String)
            x.ColumnName = "Exchanger model"
            results.Tables(0).Columns.Add(x)

            ' Column i gets caption col(i - 1), so row indexes 1–14 line up with col(0)–col(13).
            For i = 1 To 14
                Dim y As DataColumn = New DataColumn
                y.DataType = GetType(Double)
                y.ColumnName = col(i - 1)
                results.Tables(0).Columns.Add(y)
            Next
        Else
            results.Tables(0).Clear()
        End If

        For i = 1 To nrec
            ' Overwrites vOutput with the outputs for candidate i.
            GetRecResults(i, vOutput(0))

            ' In the plate layout, rows where vOutput(24) exceeds the length given to SetDimension
            ' are skipped. A length of 0 disables this check.
            If vInp(0) = 1 And vOutput(24) > vInp(15) And vInp(15) > 0 Then Continue For

            t = results.Tables(0).NewRow

            Try
                ' A 100-character buffer is passed, and a failed native call leaves "N.A." as the
                ' name.
                code = Space(100)
                t(0) = RecModelInfoA(i, code)
            Catch ex As AccessViolationException
                t(0) = "N.A."
            End Try

            ' Whatever this block yields replaces the name from the previous block.
            Try
                Dim st As String
                st = Space(100)
                RecModelInfoB(i, st)
                t(0) = st
            Catch exc As AccessViolationException
                t(0) = "N.A."
            End Try

            t(1) = vOutput(3)
            ' Output humidity is in g/kg and is converted back to percent at 1.013 bar.
            t(2) = ClUmRel(vOutput(3), vOutput(4), 1.013)
            t(3) = vOutput(2)
            t(4) = vOutput(10)
            t(5) = ClUmRel(vOutput(10), vOutput(11), 1.013)
            t(6) = vOutput(9)
            t(7) = vOutput(19)
            t(9) = vOutput(20)
            t(10) = vOutput(5)

            If vInp(0) = 2 Then
                t(11) = vOutput(24)
                ' A vOutput(21) value of 2740 with vOutput(24) = 500 gives 2740 / 1.37 = 2000.
                If vOutput(24) <= 600 Then
                    t(8) = vOutput(21) / 1.37
                Else
                    t(8) = vOutput(21) / 1.5
                End If

                t(13) = vOutput(29)
            Else
                t(11) = vOutput(24)
                t(8) = vOutput(21)
                t(14) = vOutput(25)
            End If

            ' Each layout leaves one of columns 13 and 14 as DBNull.
            t(12) = vOutput(15) / 1000

            ' Rows skipped by the length filter never reach this line, so the row count can be
            ' lower than nrec.
            results.Tables(0).Rows.Add(t)
        Next

    End Sub

End Class
