<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Hiberna
    Inherits System.Windows.Forms.Form

    'Descartar invalidaciones de formulario realizadas para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Hiberna))
        Me.Hiberna_Despierta = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Despier = New System.Windows.Forms.Button()
        Me.Hiber = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Guardar = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Az = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Alt = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Hiberna_Despierta.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Az, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Alt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Hiberna_Despierta
        '
        Me.Hiberna_Despierta.Controls.Add(Me.TabPage1)
        Me.Hiberna_Despierta.Controls.Add(Me.TabPage2)
        Me.Hiberna_Despierta.Location = New System.Drawing.Point(0, 0)
        Me.Hiberna_Despierta.Name = "Hiberna_Despierta"
        Me.Hiberna_Despierta.SelectedIndex = 0
        Me.Hiberna_Despierta.Size = New System.Drawing.Size(315, 146)
        Me.Hiberna_Despierta.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Despier)
        Me.TabPage1.Controls.Add(Me.Hiber)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(307, 120)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Hiberna"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(230, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 9)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "By Pablo Ortega"
        '
        'Despier
        '
        Me.Despier.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Despier.Location = New System.Drawing.Point(173, 25)
        Me.Despier.Name = "Despier"
        Me.Despier.Size = New System.Drawing.Size(98, 67)
        Me.Despier.TabIndex = 1
        Me.Despier.Text = "Despierta"
        Me.Despier.UseVisualStyleBackColor = True
        '
        'Hiber
        '
        Me.Hiber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hiber.Location = New System.Drawing.Point(35, 25)
        Me.Hiber.Name = "Hiber"
        Me.Hiber.Size = New System.Drawing.Size(105, 67)
        Me.Hiber.TabIndex = 0
        Me.Hiber.Text = "Hiberna"
        Me.Hiber.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(307, 120)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Configurar"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Guardar)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Az)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Alt)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(295, 108)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Coordenadas de hibernación"
        '
        'Guardar
        '
        Me.Guardar.Location = New System.Drawing.Point(214, 79)
        Me.Guardar.Name = "Guardar"
        Me.Guardar.Size = New System.Drawing.Size(75, 23)
        Me.Guardar.TabIndex = 6
        Me.Guardar.Text = "Guardar"
        Me.Guardar.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(150, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Grados"
        '
        'Az
        '
        Me.Az.DecimalPlaces = 4
        Me.Az.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.Az.Location = New System.Drawing.Point(71, 53)
        Me.Az.Maximum = New Decimal(New Integer() {3599999, 0, 0, 262144})
        Me.Az.Name = "Az"
        Me.Az.Size = New System.Drawing.Size(73, 20)
        Me.Az.TabIndex = 4
        Me.Az.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Az.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(150, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Grados"
        '
        'Alt
        '
        Me.Alt.DecimalPlaces = 4
        Me.Alt.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.Alt.Location = New System.Drawing.Point(71, 24)
        Me.Alt.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.Alt.Minimum = New Decimal(New Integer() {90, 0, 0, -2147483648})
        Me.Alt.Name = "Alt"
        Me.Alt.Size = New System.Drawing.Size(73, 20)
        Me.Alt.TabIndex = 2
        Me.Alt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Alt.Value = New Decimal(New Integer() {10, 0, 0, -2147483648})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Azimut"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Altitud"
        '
        'Hiberna
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(315, 146)
        Me.Controls.Add(Me.Hiberna_Despierta)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Hiberna"
        Me.Text = "Hiberna 5.3"
        Me.Hiberna_Despierta.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Az, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Alt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Hiberna_Despierta As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Guardar As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Az As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Alt As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Despier As System.Windows.Forms.Button
    Friend WithEvents Hiber As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
