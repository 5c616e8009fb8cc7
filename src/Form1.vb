''' <summary>
''' Collects coil design inputs from the form, packs them into a 100-element Double array at fixed
''' indices, passes the array to DBMDLL.Coil.ClCoil, and then copies that Coil object's result
''' properties into the output boxes. Load fills default inputs and loads DBM\DBMDLL.DLL from a path
''' relative to the working directory. The two SelectedIndexChanged handlers keep the inputs
''' consistent with the chosen type and fluid, and they trigger each other: picking Steam switches
''' the type to Condenser, and picking Liquid resets the fluid to Water.
''' </summary>
Public Class Form1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim COILPARAM(99) As Double
        Dim ret As Short

        Dim Cuc As New DBMDLL.Coil

        ' A condenser needs an air outlet warmer than its inlet; otherwise both temperatures are
        ' replaced, so inlet 32 and outlet 18 become 0 and 20. This runs before the Water check,
        ' so the boxes change even when the run is then refused.
        If CALCTYPE.Text = "Condenser" And Convert.ToDouble(TGOUT.Text) < Convert.ToDouble(TGIN.Text) Then
            TGIN.Text = "0"
            TGOUT.Text = "20"
        End If
        If CALCTYPE.Text = "Condenser" And LIQUIDTYPE.SelectedItem = "Water" Then
            MsgBox("Water is not a valid freon")
            Return
        End If

        Cuc.SetPricePathDBM("DBM")
        ' Direct expansion expects the outlet below the inlet; otherwise the inputs fall back to
        ' the same 32, 50 and 18 that Load sets.
        If CALCTYPE.Text = "Direct Expansion" And Convert.ToDouble(TGOUT.Text) > Convert.ToDouble(TGIN.Text) Then
            TGIN.Text = "32"
            HUMGIN.Text = "50"
            TGOUT.Text = "18"
        End If

        'Imposta i parametri
        For i = 0 To 99
            ' Every slot not written below is passed to ClCoil as 0.
            COILPARAM(i) = 0
        Next

        ' A coil type outside these four leaves slot 0 at 0.
        If CoilTypeVal.SelectedItem = "P60" Then COILPARAM(0) = 1
        If CoilTypeVal.SelectedItem = "P3012" Then COILPARAM(0) = 2
        If CoilTypeVal.SelectedItem = "P30" Then COILPARAM(0) = 13
        If CoilTypeVal.SelectedItem = "P40" Then COILPARAM(0) = 94

        COILPARAM(1) = Convert.ToDouble(TGIN.Text)
        COILPARAM(2) = Convert.ToDouble(HUMGIN.Text)
        COILPARAM(5) = Convert.ToDouble(AIRVOL.Text)
        COILPARAM(16) = Convert.ToDouble(PAL.Text)
        COILPARAM(18) = Convert.ToDouble(COILLEN.Text)
        COILPARAM(19) = Convert.ToDouble(COILHEIGHT.Text)
        COILPARAM(21) = Convert.ToDouble(KWREQ.Text)

        ' With no required capacity, the target air outlet temperature goes into slot 22 instead,
        ' so KWREQ 0 and TGOUT 18 give slot 22 = 18.
        If COILPARAM(21) = 0 Then COILPARAM(22) = Convert.ToDouble(TGOUT.Text)

        ' A positive row count overrides both targets. For example, NR 4 with KWREQ 50 sends 4 in
        ' slot 14 and 0 in slots 21 and 22.
        If Convert.ToDouble(NR.Text) > 0 Then
            COILPARAM(14) = Convert.ToDouble(NR.Text)
            COILPARAM(21) = 0
            COILPARAM(22) = 0
        End If

        ' If no type matches, slot 59 stays 0 and none of the three type blocks below run.
        If CALCTYPE.SelectedItem = "Liquid" Then COILPARAM(59) = 1
        If CALCTYPE.SelectedItem = "Direct Expansion" Then COILPARAM(59) = 2
        If CALCTYPE.SelectedItem = "Condenser" Then COILPARAM(59) = 3

        COILPARAM(51) = Convert.ToDouble(MOLT.Text)

        If COILPARAM(59) = 1 Then
            COILPARAM(26) = Convert.ToDouble(TLIN.Text)
            COILPARAM(29) = Convert.ToDouble(LIQVOL.Text)
            ' A liquid flow of 0 means the outlet liquid temperature is sent instead.
            If COILPARAM(29) = 0 Then COILPARAM(27) = Convert.ToDouble(TLOUT.Text)

            ' When rows are given, the circuit count must be positive; otherwise the maximum
            ' liquid pressure drop is sent instead.
            If COILPARAM(14) > 0 Then
                COILPARAM(17) = Convert.ToDouble(NC.Text)
                If COILPARAM(17) <= 0 Then
                    MsgBox("Please enter rows and circuits number for coil verification")
                    Return
                End If
            Else
                COILPARAM(32) = Convert.ToDouble(DPMAX.Text)
            End If
            COILPARAM(42) = Convert.ToDouble(GLIC.Text)
            ' Only a value strictly between 0 and 100 sets slot 40 to 1. For example, 30 sets it,
            ' while 0 or 100 leave it at 0 and reset the box to 0.
            If COILPARAM(42) > 0 And COILPARAM(42) < 100 Then
                COILPARAM(40) = 1
            Else
                GLIC.Text = "0"
            End If
        End If

        If COILPARAM(59) = 2 Then
            ' Direct expansion refuses Steam and Water; a fluid not listed below leaves slot 45 at
            ' 0.
            If LIQUIDTYPE.SelectedItem = "Steam" Or LIQUIDTYPE.SelectedItem = "Water" Then
                MsgBox("Steam or Water not allowed for ED coils")
                Return
            End If

            If LIQUIDTYPE.SelectedItem = "R410a" Then COILPARAM(45) = 16
            If LIQUIDTYPE.SelectedItem = "R404a" Then COILPARAM(45) = 13
            If LIQUIDTYPE.SelectedItem = "R407c" Then COILPARAM(45) = 12
            If LIQUIDTYPE.SelectedItem = "R134a" Then COILPARAM(45) = 4
            COILPARAM(54) = Convert.ToDouble(CONDTEMP.Text)
            COILPARAM(56) = Convert.ToDouble(EVAPTEMP.Text)
            ' Evaporating must be strictly below condensing, so 40 and 0 pass while 25 and 25 stop
            ' the run.
            If COILPARAM(56) >= COILPARAM(54) Then
                MsgBox("Wrong condensing or evaporating temperature")
                Return
            End If
            COILPARAM(57) = Convert.ToDouble(SUBCOOL.Text)
            COILPARAM(58) = Convert.ToDouble(SUPERHEAT.Text)
        End If

        If COILPARAM(59) = 3 Then
            ' These are the same checks as direct expansion, but Steam is accepted here with its
            ' own code and an extra value in slot 65.
            If LIQUIDTYPE.SelectedItem = "R410a" Then COILPARAM(45) = 16
            If LIQUIDTYPE.SelectedItem = "R404a" Then COILPARAM(45) = 13
            If LIQUIDTYPE.SelectedItem = "R407c" Then COILPARAM(45) = 12
            If LIQUIDTYPE.SelectedItem = "R134a" Then COILPARAM(45) = 4
            If LIQUIDTYPE.SelectedItem = "Steam" Then COILPARAM(45) = 9
            COILPARAM(54) = Convert.ToDouble(CONDTEMP.Text)
            COILPARAM(56) = Convert.ToDouble(EVAPTEMP.Text)
            If COILPARAM(56) >= COILPARAM(54) Then
                MsgBox("Wrong condensing or evaporating temperature")
                Return
            End If
            COILPARAM(57) = Convert.ToDouble(SUBCOOL.Text)
            COILPARAM(58) = Convert.ToDouble(SUPERHEAT.Text)
            If LIQUIDTYPE.SelectedItem = "Steam" Then COILPARAM(65) = 6
        End If

        ' If no mode is selected, slot 77 stays at 0, the same value as Std Tolerance.
        If CALCMODE.SelectedItem = "Std Tolerance" Then COILPARAM(77) = 0
        If CALCMODE.SelectedItem = "Reduced Tolerance" Then COILPARAM(77) = 1
        If CALCMODE.SelectedItem = "Certified" Then COILPARAM(77) = 2

        'Evita sbagli nel percorso
        ChDir(My.Computer.FileSystem.CurrentDirectory)

        ' The working directory has just been reset. Any nonzero return is shown as an error
        ' number and leaves the previous outputs unchanged.
        ret = Cuc.ClCoil(COILPARAM)

        If ret <> 0 Then
            MsgBox("Error number " & ret)
            Return
        End If

        CoilType.Text = Cuc.CoilDesc
        KWOUT.Text = Cuc.Capacity.ToString
        OUTAIR.Text = Cuc.AirOutTemperature.ToString & "°C - " & Cuc.AirOutHumidity.ToString & "%"
        PRICE.Text = Cuc.CoilPrice.ToString
        WEIGHT.Text = Cuc.CoilWeight.ToString
        ' CoilVolume is scaled by 1000 before display.
        INTVOL.Text = (Cuc.CoilVolume * 1000).ToString
        DPAIR.Text = Cuc.AirPressureDrop.ToString
        DPLIQ.Text = Cuc.LiquidPressureDrop.ToString
        ' Liquid mode shows the outlet temperature and flow; the other modes show the refrigerant
        ' mass flow and relabel the box.
        If CALCTYPE.SelectedItem = "Liquid" Then
            LIQOUT.Text = Cuc.LiquidOutTemperature.ToString & "°C - " & Cuc.LiquidVolume.ToString & " dm3/h"
            OUTL.Text = "Liquid outlet cond."
        Else
            LIQOUT.Text = Cuc.LiquidWeight.ToString & " kg/h"
            OUTL.Text = "Freon weight"
        End If

        OUTDIM.Text = Cuc.OverallLength.ToString & "x" & Cuc.OverallHeight.ToString & "x" & Cuc.OverallWidth.ToString

        VELAIR.Text = Cuc.AirVelocity.ToString
        VELLIQ.Text = Cuc.LiquidVelocity.ToString
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CoilTypeVal.SelectedItem = "P60"
        PAL.SelectedItem = "2,5"
        CALCMODE.SelectedItem = "Reduced Tolerance"
        TGIN.Text = "32"
        HUMGIN.Text = "50"
        TLIN.Text = "7"
        TLOUT.Text = "12"
        KWREQ.Text = "0"
        DPMAX.Text = "30"
        TGOUT.Text = "18"
        COILLEN.Text = "1500"
        COILHEIGHT.Text = "980"
        AIRVOL.Text = "12500"
        LIQVOL.Text = "0"
        GLIC.Text = "0"
        MOLT.Text = "2,2"
        ' This fires CALCTYPE_SelectedIndexChanged, which enables the liquid inputs and selects
        ' Water before the next line does the same.
        CALCTYPE.SelectedItem = "Liquid"
        LIQUIDTYPE.SelectedItem = "Water"
        CONDTEMP.Text = "40"
        EVAPTEMP.Text = "0"
        SUPERHEAT.Text = "0"
        SUBCOOL.Text = "0"
        NR.Text = "0"
        NC.Text = "0"

        ' The relative path resolves against the current working directory, which Button1_Click
        ' resets before each calculation.
        System.Reflection.Assembly.LoadFrom("DBM\DBMDLL.DLL")

    End Sub

    Private Sub LIQUIDTYPE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LIQUIDTYPE.SelectedIndexChanged
        ' Setting CALCTYPE runs its handler first, which writes 40 and then 120 for Steam. The
        ' block below then writes 30 and again 120, so Steam ends at 120.
        If LIQUIDTYPE.SelectedItem = "Steam" Then
            CONDTEMP.Text = 120
            CALCTYPE.SelectedItem = "Condenser"
        End If
        ' Water is valid only in liquid mode, so any other mode swaps it for R407c.
        If LIQUIDTYPE.SelectedItem = "Water" And CALCTYPE.SelectedItem <> "Liquid" Then LIQUIDTYPE.Text = "R407c"

        If CALCTYPE.Text = "Condenser" Then
            CONDTEMP.Text = "30"
            EVAPTEMP.Enabled = False
            SUBCOOL.Text = "5"
            SUPERHEAT.Text = "5"
            If LIQUIDTYPE.SelectedItem = "Steam" Then CONDTEMP.Text = 120
        End If

    End Sub


    ''' <summary>
    ''' Forcing Water re-enters LIQUIDTYPE_SelectedIndexChanged, but nothing changes there because
    ''' the type is already Liquid.
    ''' </summary>
    Private Sub CALCTYPE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CALCTYPE.SelectedIndexChanged
        If CALCTYPE.Text = "Liquid" Then
            SetControls(True)
            LIQUIDTYPE.SelectedItem = "Water"
            Return
        End If
        SetControls(False)
        If CALCTYPE.Text = "Condenser" Then
            CONDTEMP.Text = "40"
            EVAPTEMP.Enabled = False
            SUBCOOL.Text = "5"
            SUPERHEAT.Text = "5"
            If LIQUIDTYPE.SelectedItem = "Steam" Then CONDTEMP.Text = 120
            Return
        End If

        ' The remaining case is direct expansion: refrigerant defaults are set, the evaporating
        ' input is enabled and PAL gets its own value.
        CONDTEMP.Text = "25"
        EVAPTEMP.Enabled = True
        EVAPTEMP.Text = "-5"
        SUBCOOL.Text = "5"
        SUPERHEAT.Text = "5"
        PAL.Text = "3,0"
    End Sub

    ''' <summary>
    ''' True enables the liquid-side inputs and disables the refrigerant-side ones; False does the
    ''' reverse.
    ''' </summary>
    Private Sub SetControls(ByVal bSet As Boolean)
        LIQUIDTYPE.Enabled = Not bSet
        CONDTEMP.Enabled = Not bSet
        EVAPTEMP.Enabled = Not bSet
        SUBCOOL.Enabled = Not bSet
        SUPERHEAT.Enabled = Not bSet
        TLIN.Enabled = bSet
        TLOUT.Enabled = bSet
        GLIC.Enabled = bSet
        DPMAX.Enabled = bSet
        LIQVOL.Enabled = bSet
    End Sub

End Class
