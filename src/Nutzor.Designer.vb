<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Nutzor
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Nutzor))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Progreso = New System.Windows.Forms.ProgressBar
        Me.Button4 = New System.Windows.Forms.Button
        Me.txtInfotabla = New System.Windows.Forms.TextBox
        Me.Ctabla1a = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtcontar = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtmostrar = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtF = New System.Windows.Forms.TextBox
        Me.txtI = New System.Windows.Forms.TextBox
        Me.Caja_texto = New System.Windows.Forms.TextBox
        Me.abrir = New System.Windows.Forms.OpenFileDialog
        Me.guardar = New System.Windows.Forms.SaveFileDialog
        Me.tablaload = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Progreso)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.txtInfotabla)
        Me.GroupBox1.Controls.Add(Me.Ctabla1a)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtcontar)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(4, -2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(492, 346)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Progreso
        '
        Me.Progreso.Location = New System.Drawing.Point(380, 252)
        Me.Progreso.Maximum = 0
        Me.Progreso.Name = "Progreso"
        Me.Progreso.Size = New System.Drawing.Size(95, 23)
        Me.Progreso.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.Progreso.TabIndex = 11
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(380, 222)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(95, 23)
        Me.Button4.TabIndex = 10
        Me.Button4.Text = "Limpiar Pantalla"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtInfotabla
        '
        Me.txtInfotabla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfotabla.ForeColor = System.Drawing.Color.Red
        Me.txtInfotabla.Location = New System.Drawing.Point(380, 279)
        Me.txtInfotabla.Name = "txtInfotabla"
        Me.txtInfotabla.Size = New System.Drawing.Size(95, 20)
        Me.txtInfotabla.TabIndex = 9
        Me.txtInfotabla.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Ctabla1a
        '
        Me.Ctabla1a.Location = New System.Drawing.Point(380, 192)
        Me.Ctabla1a.Name = "Ctabla1a"
        Me.Ctabla1a.Size = New System.Drawing.Size(95, 23)
        Me.Ctabla1a.TabIndex = 8
        Me.Ctabla1a.Text = "Cargar Tabla"
        Me.Ctabla1a.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(377, 302)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Bytes contados:"
        '
        'txtcontar
        '
        Me.txtcontar.Location = New System.Drawing.Point(380, 318)
        Me.txtcontar.Name = "txtcontar"
        Me.txtcontar.Size = New System.Drawing.Size(95, 20)
        Me.txtcontar.TabIndex = 5
        Me.txtcontar.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(380, 163)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(95, 23)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Cargar Rom"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(380, 134)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(95, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Dumpear a Txt"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(380, 105)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(95, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Visualizar Textos"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtmostrar)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 105)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(356, 233)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Texto a Dumpear"
        '
        'txtmostrar
        '
        Me.txtmostrar.BackColor = System.Drawing.Color.White
        Me.txtmostrar.ForeColor = System.Drawing.Color.Black
        Me.txtmostrar.Location = New System.Drawing.Point(7, 19)
        Me.txtmostrar.Multiline = True
        Me.txtmostrar.Name = "txtmostrar"
        Me.txtmostrar.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtmostrar.Size = New System.Drawing.Size(343, 208)
        Me.txtmostrar.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtF)
        Me.GroupBox2.Controls.Add(Me.txtI)
        Me.GroupBox2.Controls.Add(Me.Caja_texto)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 14)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(477, 85)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ruta de acceso"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(322, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Fin:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(314, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Inicio:"
        '
        'txtF
        '
        Me.txtF.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF.Location = New System.Drawing.Point(371, 47)
        Me.txtF.Name = "txtF"
        Me.txtF.Size = New System.Drawing.Size(95, 18)
        Me.txtF.TabIndex = 2
        '
        'txtI
        '
        Me.txtI.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtI.Location = New System.Drawing.Point(371, 21)
        Me.txtI.Name = "txtI"
        Me.txtI.Size = New System.Drawing.Size(95, 18)
        Me.txtI.TabIndex = 1
        '
        'Caja_texto
        '
        Me.Caja_texto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caja_texto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caja_texto.Location = New System.Drawing.Point(6, 21)
        Me.Caja_texto.Multiline = True
        Me.Caja_texto.Name = "Caja_texto"
        Me.Caja_texto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Caja_texto.Size = New System.Drawing.Size(292, 46)
        Me.Caja_texto.TabIndex = 0
        '
        'abrir
        '
        Me.abrir.Filter = "All Files (*.*)|"
        '
        'guardar
        '
        Me.guardar.FileName = "Dump.txt"
        Me.guardar.Filter = "*.Txt|"
        '
        'tablaload
        '
        Me.tablaload.Filter = "Tablas (*.tbl)|"
        '
        'Nutzor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 346)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Nutzor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DrataVia Dragoon 1.0 --- Por Zenrenex Meltatro 2007"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Caja_texto As System.Windows.Forms.TextBox
    Friend WithEvents txtmostrar As System.Windows.Forms.TextBox
    Friend WithEvents txtcontar As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents abrir As System.Windows.Forms.OpenFileDialog
    Friend WithEvents guardar As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Ctabla1a As System.Windows.Forms.Button
    Friend WithEvents tablaload As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtF As System.Windows.Forms.TextBox
    Friend WithEvents txtI As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtInfotabla As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Progreso As System.Windows.Forms.ProgressBar

End Class
