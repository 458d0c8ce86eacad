<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fUsals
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fUsals))
        Me.comboLat = New System.Windows.Forms.ComboBox
        Me.comboLong = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.comboSat = New System.Windows.Forms.ComboBox
        Me.txtLat = New System.Windows.Forms.NumericUpDown
        Me.txtLong = New System.Windows.Forms.NumericUpDown
        Me.lblresult = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtLat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'comboLat
        '
        Me.comboLat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboLat.FormattingEnabled = True
        Me.comboLat.Items.AddRange(New Object() {"Sur", "Norte"})
        Me.comboLat.Location = New System.Drawing.Point(165, 49)
        Me.comboLat.Name = "comboLat"
        Me.comboLat.Size = New System.Drawing.Size(122, 21)
        Me.comboLat.TabIndex = 2
        '
        'comboLong
        '
        Me.comboLong.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboLong.FormattingEnabled = True
        Me.comboLong.Items.AddRange(New Object() {"Este", "Oeste"})
        Me.comboLong.Location = New System.Drawing.Point(165, 24)
        Me.comboLong.Name = "comboLong"
        Me.comboLong.Size = New System.Drawing.Size(122, 21)
        Me.comboLong.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Longitud:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Latitud:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.comboSat)
        Me.GroupBox1.Controls.Add(Me.txtLat)
        Me.GroupBox1.Controls.Add(Me.txtLong)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.comboLong)
        Me.GroupBox1.Controls.Add(Me.comboLat)
        Me.GroupBox1.Location = New System.Drawing.Point(27, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(293, 107)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Coordenadas de tu posicion"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Satelite:"
        '
        'comboSat
        '
        Me.comboSat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboSat.FormattingEnabled = True
        Me.comboSat.Location = New System.Drawing.Point(91, 75)
        Me.comboSat.Name = "comboSat"
        Me.comboSat.Size = New System.Drawing.Size(196, 21)
        Me.comboSat.TabIndex = 10
        '
        'txtLat
        '
        Me.txtLat.DecimalPlaces = 2
        Me.txtLat.Increment = New Decimal(New Integer() {10, 0, 0, 131072})
        Me.txtLat.Location = New System.Drawing.Point(91, 49)
        Me.txtLat.Name = "txtLat"
        Me.txtLat.Size = New System.Drawing.Size(68, 20)
        Me.txtLat.TabIndex = 12
        '
        'txtLong
        '
        Me.txtLong.DecimalPlaces = 2
        Me.txtLong.Increment = New Decimal(New Integer() {10, 0, 0, 131072})
        Me.txtLong.Location = New System.Drawing.Point(91, 24)
        Me.txtLong.Name = "txtLong"
        Me.txtLong.Size = New System.Drawing.Size(68, 20)
        Me.txtLong.TabIndex = 11
        '
        'lblresult
        '
        Me.lblresult.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblresult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblresult.Location = New System.Drawing.Point(225, 141)
        Me.lblresult.Name = "lblresult"
        Me.lblresult.Size = New System.Drawing.Size(63, 19)
        Me.lblresult.TabIndex = 7
        Me.lblresult.Text = "0.0º X"
        Me.lblresult.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(67, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Posicion Angular Motor:"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(130, 170)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 24)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "&Calcular"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(28, 214)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(290, 53)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(123, 201)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "¡IMPORTANTE!"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(12, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 12)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "beta"
        '
        'fUsals
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(347, 274)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblresult)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "fUsals"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Universal Satellites Automatic Location System (USALS)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtLat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents comboLat As System.Windows.Forms.ComboBox
    Friend WithEvents comboLong As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblresult As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtLong As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtLat As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents comboSat As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
