Public Class GEBHARDT

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        Dim myInput As inputFan
        Dim myGeb As New GebhardtClass
        Dim myError As Long
        ' The index is passed on directly, so reordering the EXEC items in the designer changes
        ' the execution sent.
        myInput.exec = EXEC.SelectedIndex

        ' These literals must match the TYPE item texts exactly. If nothing matches, for example
        ' when text is typed in, type keeps its default value.
        If TYPE.SelectedItem = "Forward blades" Then
            myInput.type = GebhardtClass.TypeFan.forwardblades
        End If

        If TYPE.SelectedItem = "Backward blades" Then
            myInput.type = GebhardtClass.TypeFan.backwardblades
        End If

        If TYPE.SelectedItem = "Plug fan" Then
            myInput.type = GebhardtClass.TypeFan.plugfan
        End If

        ' Uses the current culture and throws on empty or non-numeric text.
        myInput.pressure = Convert.ToDouble(PRESSURE.Text)

        myInput.volume = Convert.ToDouble(VOLUME.Text)

        ' Only a positive return fills the grid. Zero or a negative value clears it, so the belt
        ' step sees no rows.
        myError = myGeb.SearchFan(myInput)
        If (myError > 0) Then
            RESULTS.DataSource = myGeb.results.Tables(0)
        Else
            RESULTS.DataSource = Nothing

        End If
        RESULTS.Invalidate()

    End Sub

    Private Sub GEBHARDT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        VOLUME.Text = "5000"
        PRESSURE.Text = "500"

        TYPE.SelectedText = "Backward blades"
        ' The index is what takes effect: 1 selects "Backward blades" and, below, "E2/R".
        TYPE.SelectedIndex = 1
        EXEC.SelectedText = "E2"
        EXEC.SelectedIndex = 1
        Dim myFan As GebhardtClass
        myFan = New GebhardtClass
        myFan.StartProcess()


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim myInput As inputBelt
        ' Each click builds a fresh instance, so belt data is taken from the grid row, not from
        ' the earlier search object.
        Dim myGeb As New GebhardtClass
        Dim myError As Long
        Dim myRow As Integer

        ' This guards the grid reads below, which need at least one fan row.
        If RESULTS.RowCount = 0 Then
            MsgBox("Select a fan before calculating belt")
            Exit Sub
        End If


        'Belts
        myInput = New inputBelt
        ' The belt inputs come from the row holding the grid's current cell, which is not
        ' necessarily a highlighted row.
        myRow = RESULTS.CurrentRow.Index

        myInput.A_MIN = 800.0 '300 : fan with mass < M_MAX to generate transmission (without coupling) - M_MAX must be high enough
        'Fancalc sets 300 if A_MIN < 300 (400-800 is ok for our application)

        'Can change A_V, B_V, C_V, G_R_V, G_W_V, N_V, PMOT, WELLD from default value (400, 55, 0, fan mass weigth, v-ring weigth, value required, from motor table, specific to each application)
        'If you modify N_V with a too high value, calculation will have a warning without error
        'This warning is no critical
        myInput.A_V = 400.0


        myInput.B_V = 55.0

        'Can change
        myInput.C_DYN_V = 10000.0

        'Selected product must have 0 weigth
        'Belt with C_V weigth != 0 will not be selected (useful for conical power tansmission)
        'Default value is put to 0
        myInput.C_V = 0.0

        'Is used to calculate C_V if value is missing (most of the time), we dont want C_V for our application (calculated weigth for coupling)
        myInput.C_2SOLL = 1.4


        'For our generations of fan, is the same all the time
        myInput.D_M_MAX = 500 'Max diameter free for motor
        ' Read with the invariant culture, so any text value here must use '.' as the decimal
        ' separator, whatever the Windows locale.
        myInput.DL_V = Convert.ToDouble(RESULTS.Item("D_WELLE", myRow).Value, System.Globalization.CultureInfo.InvariantCulture)

        'Use only fan code from gebhardt catalog in our application
        myInput.DW_V = Convert.ToDouble(RESULTS.Item("D_WELLE", myRow).Value, System.Globalization.CultureInfo.InvariantCulture)

        'To test if it is ok with fan catalog d1 value or change default value for incompatible!!!
        myInput.DREH_TOLERANZ = 8

        'Can change
        myInput.EXP_P = 3.0

        'Recommand value is taken in datasheet for our application
        'Other ALLOWED values (not recommand) are 1.1, 1.2, 1.3 and 1.4
        'Value lower than 1.1 set from hall software will perform calculation with 1.1 only
        myInput.FP_MIN = 1.2


        'For our range of fan, FQ < FQMAX all the time
        myInput.FQMAX = Convert.ToDouble(RESULTS.Item("FQMAX", myRow).Value, System.Globalization.CultureInfo.InvariantCulture)

        'For our range of fan, machine made without flange
        myInput.G_R_V = Convert.ToDouble(RESULTS.Item("MASSE_VENTI", myRow).Value, System.Globalization.CultureInfo.InvariantCulture)

        'Cant change
        myInput.G_W_V = 20.0

        'For our application coupling is more used than beltwith transmission, no reason to change
        myInput.L10_H_MIN = 10000.0

        'Its a trick, I dont used the transmission maIN for our purpose but only coupling exactly approprated for the fan specs
        myInput.LR_ANORD = "ZWISCHEN"

        'Can not change this value (use for all calculation)
        myInput.MIN_ANTR = 5.0

        'Maximum speed for fan
        myInput.N_V_ZUL = Convert.ToDouble(RESULTS.Item("NV_MAX", myRow).Value, System.Globalization.CultureInfo.InvariantCulture)

        'Generate by selecting fan in the datagrid
        myInput.N_V = Convert.ToDouble(RESULTS.Item("DREHZAHL", myRow).Value, System.Globalization.CultureInfo.InvariantCulture)


        'Motor default werte (already used, duplicate)
        myInput.NMOT = Convert.ToDouble(RESULTS.Item("NENNDREHZAHL", myRow).Value, System.Globalization.CultureInfo.InvariantCulture)


        'Can modify value, set by gebhardt for each fan based on experience and available power engine
        'Max power available for transmission transfert
        myInput.P_W_ZUL = Convert.ToDouble(RESULTS.Item("MAX_PW", myRow).Value, System.Globalization.CultureInfo.InvariantCulture)

        'Generate by select fan in the datagrid
        myInput.P_W = Double.Parse(RESULTS.Item("PW", myRow).Value, System.Globalization.CultureInfo.InvariantCulture)


        'Engine power datasheet
        myInput.PMOT = Convert.ToDouble(RESULTS.Item("NENNLEISTUNG", myRow).Value, System.Globalization.CultureInfo.InvariantCulture)

        'WELLD is shaft length for belt drive system = d value from site - value from catalog of motor
        myInput.WELLD = 25.0

        'Cant change
        myInput.VERSION = "3.2"

        ' The same convention applies as for the fan search: a positive code means Tables(0) holds
        ' the belts.
        myError = myGeb.GetTransmission(myInput)

        If (myError > 0) Then
            BELTS.DataSource = myGeb.beltResults.Tables(0)
        Else
            BELTS.DataSource = Nothing

        End If
        BELTS.Invalidate()

    End Sub
End Class
