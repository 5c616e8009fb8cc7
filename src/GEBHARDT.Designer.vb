<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GEBHARDT
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TYPE = New System.Windows.Forms.ComboBox()
        Me.EXEC = New System.Windows.Forms.ComboBox()
        Me.VOLUME = New System.Windows.Forms.TextBox()
        Me.PRESSURE = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.RESULTS = New System.Windows.Forms.DataGridView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BELTS = New System.Windows.Forms.DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        CType(Me.RESULTS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BELTS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TYPE
        '
        Me.TYPE.FormattingEnabled = True
        Me.TYPE.Items.AddRange(New Object() {"Forward blades", "Backward blades", "Plug fan"})
        Me.TYPE.Location = New System.Drawing.Point(168, 23)
        Me.TYPE.Name = "TYPE"
        Me.TYPE.Size = New System.Drawing.Size(137, 21)
        Me.TYPE.TabIndex = 0
        Me.TYPE.Text = "Type of fans"
        '
        'EXEC
        '
        Me.EXEC.FormattingEnabled = True
        Me.EXEC.Items.AddRange(New Object() {"E0/L", "E2/R", "E4/K", "E6/K1-K2"})
        Me.EXEC.Location = New System.Drawing.Point(167, 55)
        Me.EXEC.Name = "EXEC"
        Me.EXEC.Size = New System.Drawing.Size(137, 21)
        Me.EXEC.TabIndex = 1
        '
        'VOLUME
        '
        Me.VOLUME.Location = New System.Drawing.Point(168, 89)
        Me.VOLUME.Name = "VOLUME"
        Me.VOLUME.Size = New System.Drawing.Size(66, 20)
        Me.VOLUME.TabIndex = 2
        '
        'PRESSURE
        '
        Me.PRESSURE.Location = New System.Drawing.Point(168, 125)
        Me.PRESSURE.Name = "PRESSURE"
        Me.PRESSURE.Size = New System.Drawing.Size(66, 20)
        Me.PRESSURE.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Fan type"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Execution"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(40, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Air volume (m3/h)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(40, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Static pressure (pa)"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(297, 111)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(134, 34)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Select fans"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'RESULTS
        '
        Me.RESULTS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RESULTS.Location = New System.Drawing.Point(43, 177)
        Me.RESULTS.Name = "RESULTS"
        Me.RESULTS.Size = New System.Drawing.Size(665, 159)
        Me.RESULTS.TabIndex = 9
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(469, 111)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(134, 34)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Select transmission"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(51, 158)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Selected fans"
        '
        'BELTS
        '
        Me.BELTS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.BELTS.Location = New System.Drawing.Point(43, 357)
        Me.BELTS.Name = "BELTS"
        Me.BELTS.Size = New System.Drawing.Size(665, 156)
        Me.BELTS.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(40, 341)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Selected belts"
        '
        'GEBHARDT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(793, 525)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BELTS)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.RESULTS)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PRESSURE)
        Me.Controls.Add(Me.VOLUME)
        Me.Controls.Add(Me.EXEC)
        Me.Controls.Add(Me.TYPE)
        Me.Name = "GEBHARDT"
        Me.Text = "GEBHARDT DLL INTERFACE"
        CType(Me.RESULTS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BELTS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TYPE As System.Windows.Forms.ComboBox
    Friend WithEvents EXEC As System.Windows.Forms.ComboBox
    Friend WithEvents VOLUME As System.Windows.Forms.TextBox
    Friend WithEvents PRESSURE As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RESULTS As System.Windows.Forms.DataGridView
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BELTS As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
