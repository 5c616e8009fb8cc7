<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SUPPLYVOL = New System.Windows.Forms.TextBox()
        Me.SUPHUMIN = New System.Windows.Forms.TextBox()
        Me.SUPTGIN = New System.Windows.Forms.TextBox()
        Me.EXTTGIN = New System.Windows.Forms.TextBox()
        Me.EXTHUMIN = New System.Windows.Forms.TextBox()
        Me.EXTVOL = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.HEIGHT1 = New System.Windows.Forms.TextBox()
        Me.LENGTH = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.MINREND = New System.Windows.Forms.TextBox()
        Me.MAXDP = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.RESULTS = New System.Windows.Forms.DataGridView()
        Me.TYPE = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.MATERIAL = New System.Windows.Forms.ComboBox()
        Me.SEALING = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.BYPASS = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.DRIVE = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.FP = New System.Windows.Forms.TextBox()
        CType(Me.RESULTS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SUPPLYVOL
        '
        Me.SUPPLYVOL.Location = New System.Drawing.Point(251, 185)
        Me.SUPPLYVOL.Name = "SUPPLYVOL"
        Me.SUPPLYVOL.Size = New System.Drawing.Size(60, 20)
        Me.SUPPLYVOL.TabIndex = 5
        '
        'SUPHUMIN
        '
        Me.SUPHUMIN.Location = New System.Drawing.Point(447, 185)
        Me.SUPHUMIN.Name = "SUPHUMIN"
        Me.SUPHUMIN.Size = New System.Drawing.Size(60, 20)
        Me.SUPHUMIN.TabIndex = 7
        '
        'SUPTGIN
        '
        Me.SUPTGIN.Location = New System.Drawing.Point(360, 185)
        Me.SUPTGIN.Name = "SUPTGIN"
        Me.SUPTGIN.Size = New System.Drawing.Size(60, 20)
        Me.SUPTGIN.TabIndex = 6
        '
        'EXTTGIN
        '
        Me.EXTTGIN.Location = New System.Drawing.Point(360, 211)
        Me.EXTTGIN.Name = "EXTTGIN"
        Me.EXTTGIN.Size = New System.Drawing.Size(60, 20)
        Me.EXTTGIN.TabIndex = 9
        '
        'EXTHUMIN
        '
        Me.EXTHUMIN.Location = New System.Drawing.Point(447, 211)
        Me.EXTHUMIN.Name = "EXTHUMIN"
        Me.EXTHUMIN.Size = New System.Drawing.Size(60, 20)
        Me.EXTHUMIN.TabIndex = 10
        '
        'EXTVOL
        '
        Me.EXTVOL.Location = New System.Drawing.Point(251, 211)
        Me.EXTVOL.Name = "EXTVOL"
        Me.EXTVOL.Size = New System.Drawing.Size(60, 20)
        Me.EXTVOL.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 187)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Supply air"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 214)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Exhaust air"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(248, 169)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Air volume (m3/h)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(356, 169)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Air temp (°C)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(454, 169)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Air rel Hum (%)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 111)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Max exchanger dimensions (mm)"
        '
        'HEIGHT1
        '
        Me.HEIGHT1.Location = New System.Drawing.Point(447, 108)
        Me.HEIGHT1.Name = "HEIGHT1"
        Me.HEIGHT1.Size = New System.Drawing.Size(60, 20)
        Me.HEIGHT1.TabIndex = 2
        '
        'LENGTH
        '
        Me.LENGTH.Location = New System.Drawing.Point(251, 108)
        Me.LENGTH.Name = "LENGTH"
        Me.LENGTH.Size = New System.Drawing.Size(60, 20)
        Me.LENGTH.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(357, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Height"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(204, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Length"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(359, 137)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Min. efficiency"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(206, 137)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Pa"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(23, 137)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(133, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Max air side pressure drop "
        '
        'MINREND
        '
        Me.MINREND.Location = New System.Drawing.Point(447, 134)
        Me.MINREND.Name = "MINREND"
        Me.MINREND.Size = New System.Drawing.Size(60, 20)
        Me.MINREND.TabIndex = 4
        '
        'MAXDP
        '
        Me.MAXDP.Location = New System.Drawing.Point(251, 134)
        Me.MAXDP.Name = "MAXDP"
        Me.MAXDP.Size = New System.Drawing.Size(60, 20)
        Me.MAXDP.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(532, 189)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(111, 42)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "Compute HE"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'RESULTS
        '
        Me.RESULTS.AllowUserToAddRows = False
        Me.RESULTS.AllowUserToDeleteRows = False
        Me.RESULTS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RESULTS.Location = New System.Drawing.Point(12, 237)
        Me.RESULTS.Name = "RESULTS"
        Me.RESULTS.ReadOnly = True
        Me.RESULTS.Size = New System.Drawing.Size(631, 235)
        Me.RESULTS.TabIndex = 22
        '
        'TYPE
        '
        Me.TYPE.FormattingEnabled = True
        Me.TYPE.Items.AddRange(New Object() {"Plate Heat exchangers ", "Wheel Heat exchangers - Sensible", "Wheel Heat exchangers - Enthalpic", "Wheel Heat exchangers - Adsorbtion"})
        Me.TYPE.Location = New System.Drawing.Point(110, 23)
        Me.TYPE.Name = "TYPE"
        Me.TYPE.Size = New System.Drawing.Size(192, 21)
        Me.TYPE.TabIndex = 23
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(23, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(81, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Exchanger type"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(23, 53)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 13)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Material"
        '
        'MATERIAL
        '
        Me.MATERIAL.FormattingEnabled = True
        Me.MATERIAL.Items.AddRange(New Object() {"Aluminium", "Epoxy"})
        Me.MATERIAL.Location = New System.Drawing.Point(109, 50)
        Me.MATERIAL.Name = "MATERIAL"
        Me.MATERIAL.Size = New System.Drawing.Size(155, 21)
        Me.MATERIAL.TabIndex = 25
        '
        'SEALING
        '
        Me.SEALING.AutoSize = True
        Me.SEALING.Location = New System.Drawing.Point(324, 50)
        Me.SEALING.Name = "SEALING"
        Me.SEALING.Size = New System.Drawing.Size(86, 17)
        Me.SEALING.TabIndex = 27
        Me.SEALING.Text = "Extra sealing"
        Me.SEALING.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(321, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(127, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Plate Exchangers options"
        '
        'BYPASS
        '
        Me.BYPASS.AutoSize = True
        Me.BYPASS.Location = New System.Drawing.Point(420, 51)
        Me.BYPASS.Name = "BYPASS"
        Me.BYPASS.Size = New System.Drawing.Size(98, 17)
        Me.BYPASS.TabIndex = 29
        Me.BYPASS.Text = "Bypass damper"
        Me.BYPASS.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(517, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(134, 13)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "Wheel Exchangers options"
        '
        'DRIVE
        '
        Me.DRIVE.AutoSize = True
        Me.DRIVE.Enabled = False
        Me.DRIVE.Location = New System.Drawing.Point(547, 53)
        Me.DRIVE.Name = "DRIVE"
        Me.DRIVE.Size = New System.Drawing.Size(86, 17)
        Me.DRIVE.TabIndex = 30
        Me.DRIVE.Text = "Drive control"
        Me.DRIVE.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(529, 111)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(75, 13)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "Fin pitch (0:all)"
        '
        'FP
        '
        Me.FP.Location = New System.Drawing.Point(601, 108)
        Me.FP.Name = "FP"
        Me.FP.Size = New System.Drawing.Size(42, 20)
        Me.FP.TabIndex = 32
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(655, 474)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.FP)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.DRIVE)
        Me.Controls.Add(Me.BYPASS)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.SEALING)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.MATERIAL)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TYPE)
        Me.Controls.Add(Me.RESULTS)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.MINREND)
        Me.Controls.Add(Me.MAXDP)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.HEIGHT1)
        Me.Controls.Add(Me.LENGTH)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.EXTTGIN)
        Me.Controls.Add(Me.EXTHUMIN)
        Me.Controls.Add(Me.EXTVOL)
        Me.Controls.Add(Me.SUPTGIN)
        Me.Controls.Add(Me.SUPHUMIN)
        Me.Controls.Add(Me.SUPPLYVOL)
        Me.Name = "Form2"
        Me.Text = "NORVOTEC DLL INTERFACE"
        CType(Me.RESULTS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SUPPLYVOL As System.Windows.Forms.TextBox
    Friend WithEvents SUPHUMIN As System.Windows.Forms.TextBox
    Friend WithEvents SUPTGIN As System.Windows.Forms.TextBox
    Friend WithEvents EXTTGIN As System.Windows.Forms.TextBox
    Friend WithEvents EXTHUMIN As System.Windows.Forms.TextBox
    Friend WithEvents EXTVOL As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents HEIGHT1 As System.Windows.Forms.TextBox
    Friend WithEvents LENGTH As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents MINREND As System.Windows.Forms.TextBox
    Friend WithEvents MAXDP As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RESULTS As System.Windows.Forms.DataGridView
    Friend WithEvents TYPE As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents MATERIAL As System.Windows.Forms.ComboBox
    Friend WithEvents SEALING As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents BYPASS As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents DRIVE As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents FP As System.Windows.Forms.TextBox
End Class
