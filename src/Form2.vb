''' <summary>
''' Gathers heat exchanger inputs from the form, configures a fresh NorvotecClass calculator in a
''' fixed order, runs ClExchangers and binds the first result table to the RESULTS grid. The load
''' handler fills default values, and the TYPE selection decides which controls apply: index 0 is
''' the plate case, while the other indexes take the drive and fin pitch wheel path.
''' </summary>
Public Class Form2

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Hex As New NorvotecClass
        Hex.InitCalculation()
        Hex.SetRecType(TYPE.SelectedIndex)
        Hex.SetDimension(Convert.ToDouble(LENGTH.Text), Convert.ToDouble(HEIGHT1.Text))
        Hex.SetSupplyData(Convert.ToDouble(SUPPLYVOL.Text), Convert.ToDouble(SUPTGIN.Text), Convert.ToDouble(SUPHUMIN.Text))
        Hex.SetExhaustData(Convert.ToDouble(EXTVOL.Text), Convert.ToDouble(EXTTGIN.Text), Convert.ToDouble(EXTHUMIN.Text))
        Hex.SetMaterial(MATERIAL.SelectedIndex, TYPE.SelectedIndex)
        If TYPE.SelectedIndex = 0 Then
            Hex.SetSealing(SEALING.Checked)
            Hex.SetBypass(BYPASS.Checked)
            Hex.SetFinsPitchPlate(Convert.ToDouble(FP.Text))
        Else
            Hex.SetVariableDrive(DRIVE.Checked)
            Hex.SetFinsPitchWheel(Convert.ToDouble(FP.Text))
            Hex.SetDimension(Convert.ToDouble(LENGTH.Text), Convert.ToDouble(HEIGHT1.Text))
            ' SetDiameter is only called when LENGTH is negative. CInt rounds half to even, so
            ' -600.5 becomes -600.
            If Convert.ToDouble(LENGTH.Text) < 0 Then
                Hex.SetDiameter(CInt(Convert.ToDouble(LENGTH.Text)))
            End If
        End If

        ' MINREND is parsed as a double and then passed through CInt, so decimal text is rounded
        ' rather than rejected.
        Hex.SetSelectionParameter(CInt(Convert.ToDouble(MINREND.Text)), Convert.ToDouble(MAXDP.Text))
        'Main simulation algorithm
        Hex.ClExchangers()

        ' Only the first table of the results is shown.
        RESULTS.DataSource = Hex.results.Tables(0)
        RESULTS.Invalidate()

    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SUPPLYVOL.Text = "5000"
        SUPTGIN.Text = "-5"
        SUPHUMIN.Text = "80"
        EXTTGIN.Text = "22"
        EXTHUMIN.Text = "60"
        EXTVOL.Text = "5000"
        LENGTH.Text = "2000"
        HEIGHT1.Text = "800"
        MINREND.Text = "50"
        MAXDP.Text = "320"
        FP.Text = "0"
        TYPE.SelectedText = "Plate Heat exchangers"
        ' Setting the index to 0 raises SelectedIndexChanged when the index changes, which enables
        ' the plate controls.
        TYPE.SelectedIndex = 0
        MATERIAL.SelectedItem = "Aluminium"

    End Sub

    Private Sub TYPE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TYPE.SelectedIndexChanged
        If TYPE.SelectedIndex = 0 Then
            DRIVE.Enabled = False
            BYPASS.Enabled = True
            SEALING.Enabled = True
            MATERIAL.Enabled = True
            HEIGHT1.Enabled = True
        Else
            DRIVE.Enabled = True
            BYPASS.Enabled = False
            SEALING.Enabled = False
            ' Index 1 keeps MATERIAL editable, and any higher index disables it.
            If TYPE.SelectedIndex > 1 Then
                MATERIAL.Enabled = False
            Else
                MATERIAL.Enabled = True
            End If

            ' The height is zeroed, so SetDimension receives a height of 0 for non-plate types.
            HEIGHT1.Text = "0"
            HEIGHT1.Enabled = False
        End If
    End Sub
End Class
