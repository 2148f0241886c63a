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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lb1 = New System.Windows.Forms.ListBox()
        Me.btnExportar = New System.Windows.Forms.Button()
        Me.btnAtras = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnenviar = New System.Windows.Forms.Button()
        Me.txtcorreo = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(228, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "DISPOSITIVOS ACTIVOS:"
        '
        'lb1
        '
        Me.lb1.FormattingEnabled = True
        Me.lb1.ItemHeight = 16
        Me.lb1.Location = New System.Drawing.Point(12, 153)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(458, 244)
        Me.lb1.TabIndex = 1
        '
        'btnExportar
        '
        Me.btnExportar.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnExportar.Location = New System.Drawing.Point(379, 12)
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(91, 28)
        Me.btnExportar.TabIndex = 9
        Me.btnExportar.Text = "Exportar"
        Me.btnExportar.UseVisualStyleBackColor = False
        '
        'btnAtras
        '
        Me.btnAtras.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnAtras.Location = New System.Drawing.Point(379, 413)
        Me.btnAtras.Name = "btnAtras"
        Me.btnAtras.Size = New System.Drawing.Size(91, 28)
        Me.btnAtras.TabIndex = 10
        Me.btnAtras.Text = "Atrás"
        Me.btnAtras.UseVisualStyleBackColor = False
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnSalir.Location = New System.Drawing.Point(12, 413)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(91, 28)
        Me.btnSalir.TabIndex = 11
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'btnenviar
        '
        Me.btnenviar.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnenviar.Location = New System.Drawing.Point(300, 89)
        Me.btnenviar.Name = "btnenviar"
        Me.btnenviar.Size = New System.Drawing.Size(170, 28)
        Me.btnenviar.TabIndex = 12
        Me.btnenviar.Text = "Enviar por correo"
        Me.btnenviar.UseVisualStyleBackColor = False
        '
        'txtcorreo
        '
        Me.txtcorreo.Location = New System.Drawing.Point(300, 61)
        Me.txtcorreo.Name = "txtcorreo"
        Me.txtcorreo.Size = New System.Drawing.Size(170, 22)
        Me.txtcorreo.TabIndex = 13
        Me.txtcorreo.Text = "ejemplo@mail.com"
        Me.txtcorreo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BackgroundImage = Global.WindowsApplication1.My.Resources.Resources.Sin_título_2
        Me.ClientSize = New System.Drawing.Size(482, 453)
        Me.Controls.Add(Me.txtcorreo)
        Me.Controls.Add(Me.btnenviar)
        Me.Controls.Add(Me.btnSalir)
        Me.Controls.Add(Me.btnAtras)
        Me.Controls.Add(Me.btnExportar)
        Me.Controls.Add(Me.lb1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Form2"
        Me.Text = "Exportación"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lb1 As System.Windows.Forms.ListBox
    Friend WithEvents btnExportar As System.Windows.Forms.Button
    Friend WithEvents btnAtras As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnenviar As System.Windows.Forms.Button
    Friend WithEvents txtcorreo As System.Windows.Forms.TextBox
End Class
