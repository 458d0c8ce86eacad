<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fFeeds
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
        Me.txtTPs = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnGuardar = New System.Windows.Forms.Button
        Me.txtURL = New System.Windows.Forms.TextBox
        Me.box1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkFeeds = New System.Windows.Forms.CheckBox
        Me.lblestado = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.work_fly = New System.ComponentModel.BackgroundWorker
        Me.Label4 = New System.Windows.Forms.Label
        Me.saveDialog = New System.Windows.Forms.SaveFileDialog
        Me.btnpegar = New System.Windows.Forms.Button
        Me.box1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTPs
        '
        Me.txtTPs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPs.Location = New System.Drawing.Point(6, 19)
        Me.txtTPs.Multiline = True
        Me.txtTPs.Name = "txtTPs"
        Me.txtTPs.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTPs.Size = New System.Drawing.Size(200, 143)
        Me.txtTPs.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(16, 119)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(200, 28)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Scan this URL"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(47, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 26)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "FlySat.com"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(76, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "INI Format Hack!"
        '
        'btnGuardar
        '
        Me.btnGuardar.Enabled = False
        Me.btnGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGuardar.Location = New System.Drawing.Point(6, 168)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(200, 29)
        Me.btnGuardar.TabIndex = 4
        Me.btnGuardar.Text = "&Save to INI Format"
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(16, 70)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(158, 20)
        Me.txtURL.TabIndex = 5
        Me.txtURL.Text = "http://www.flysat.com/is905.php"
        '
        'box1
        '
        Me.box1.Controls.Add(Me.txtTPs)
        Me.box1.Controls.Add(Me.btnGuardar)
        Me.box1.Location = New System.Drawing.Point(10, 153)
        Me.box1.Name = "box1"
        Me.box1.Size = New System.Drawing.Size(214, 210)
        Me.box1.TabIndex = 6
        Me.box1.TabStop = False
        Me.box1.Text = "Freq."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 15)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "URL:"
        '
        'chkFeeds
        '
        Me.chkFeeds.AutoSize = True
        Me.chkFeeds.Location = New System.Drawing.Point(16, 96)
        Me.chkFeeds.Name = "chkFeeds"
        Me.chkFeeds.Size = New System.Drawing.Size(79, 17)
        Me.chkFeeds.TabIndex = 8
        Me.chkFeeds.Text = "Only feeds."
        Me.chkFeeds.UseVisualStyleBackColor = True
        '
        'lblestado
        '
        Me.lblestado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblestado.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblestado.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblestado.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblestado.Location = New System.Drawing.Point(0, 374)
        Me.lblestado.Name = "lblestado"
        Me.lblestado.Size = New System.Drawing.Size(234, 15)
        Me.lblestado.TabIndex = 9
        Me.lblestado.Text = "..."
        Me.lblestado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(150, 93)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(66, 12)
        Me.LinkLabel1.TabIndex = 10
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "More satellites"
        '
        'work_fly
        '
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(171, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 12)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "beta"
        '
        'btnpegar
        '
        Me.btnpegar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnpegar.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnpegar.Location = New System.Drawing.Point(173, 70)
        Me.btnpegar.Name = "btnpegar"
        Me.btnpegar.Size = New System.Drawing.Size(43, 20)
        Me.btnpegar.TabIndex = 12
        Me.btnpegar.Text = "&Paste"
        Me.btnpegar.UseVisualStyleBackColor = True
        '
        'fFeeds
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(234, 390)
        Me.Controls.Add(Me.btnpegar)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lblestado)
        Me.Controls.Add(Me.chkFeeds)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.box1)
        Me.Controls.Add(Me.txtURL)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "fFeeds"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Flysat HTML-2-INI Converter"
        Me.box1.ResumeLayout(False)
        Me.box1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtTPs As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents box1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkFeeds As System.Windows.Forms.CheckBox
    Friend WithEvents lblestado As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents work_fly As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents saveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnpegar As System.Windows.Forms.Button
End Class
