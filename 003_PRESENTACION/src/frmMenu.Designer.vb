<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.btnSeguridad = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.BtnSalir = New System.Windows.Forms.Button()
        Me.BtnUnion = New System.Windows.Forms.Button()
        Me.BtnDocumento = New System.Windows.Forms.Button()
        Me.BtnPersonas = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.btnSeguridad)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.BtnSalir)
        Me.Panel1.Controls.Add(Me.BtnUnion)
        Me.Panel1.Controls.Add(Me.BtnDocumento)
        Me.Panel1.Controls.Add(Me.BtnPersonas)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(412, 314)
        Me.Panel1.TabIndex = 0
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button7.Location = New System.Drawing.Point(143, 237)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(130, 72)
        Me.Button7.TabIndex = 22
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button7.UseVisualStyleBackColor = True
        '
        'btnSeguridad
        '
        Me.btnSeguridad.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeguridad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeguridad.Location = New System.Drawing.Point(7, 237)
        Me.btnSeguridad.Name = "btnSeguridad"
        Me.btnSeguridad.Size = New System.Drawing.Size(130, 72)
        Me.btnSeguridad.TabIndex = 21
        Me.btnSeguridad.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnSeguridad.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(278, 160)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(130, 72)
        Me.Button4.TabIndex = 20
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button5.Location = New System.Drawing.Point(143, 160)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(130, 72)
        Me.Button5.TabIndex = 19
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.Location = New System.Drawing.Point(7, 160)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(130, 72)
        Me.Button6.TabIndex = 18
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(278, 82)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(130, 72)
        Me.Button1.TabIndex = 17
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button2.Location = New System.Drawing.Point(143, 82)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(130, 72)
        Me.Button2.TabIndex = 16
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(7, 82)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(130, 72)
        Me.Button3.TabIndex = 15
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button3.UseVisualStyleBackColor = True
        '
        'BtnSalir
        '
        Me.BtnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSalir.Image = CType(resources.GetObject("BtnSalir.Image"), System.Drawing.Image)
        Me.BtnSalir.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.BtnSalir.Location = New System.Drawing.Point(277, 237)
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Size = New System.Drawing.Size(130, 72)
        Me.BtnSalir.TabIndex = 14
        Me.BtnSalir.Text = "Cerrar " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "menu"
        Me.BtnSalir.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.BtnSalir.UseVisualStyleBackColor = True
        '
        'BtnUnion
        '
        Me.BtnUnion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnUnion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnUnion.Location = New System.Drawing.Point(278, 6)
        Me.BtnUnion.Name = "BtnUnion"
        Me.BtnUnion.Size = New System.Drawing.Size(130, 72)
        Me.BtnUnion.TabIndex = 10
        Me.BtnUnion.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.BtnUnion.UseVisualStyleBackColor = True
        '
        'BtnDocumento
        '
        Me.BtnDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDocumento.Image = CType(resources.GetObject("BtnDocumento.Image"), System.Drawing.Image)
        Me.BtnDocumento.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.BtnDocumento.Location = New System.Drawing.Point(143, 6)
        Me.BtnDocumento.Name = "BtnDocumento"
        Me.BtnDocumento.Size = New System.Drawing.Size(130, 72)
        Me.BtnDocumento.TabIndex = 9
        Me.BtnDocumento.Text = "Documentos"
        Me.BtnDocumento.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.BtnDocumento.UseVisualStyleBackColor = True
        '
        'BtnPersonas
        '
        Me.BtnPersonas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPersonas.Image = CType(resources.GetObject("BtnPersonas.Image"), System.Drawing.Image)
        Me.BtnPersonas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPersonas.Location = New System.Drawing.Point(7, 6)
        Me.BtnPersonas.Name = "BtnPersonas"
        Me.BtnPersonas.Size = New System.Drawing.Size(130, 72)
        Me.BtnPersonas.TabIndex = 8
        Me.BtnPersonas.Text = "Personas"
        Me.BtnPersonas.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.BtnPersonas.UseVisualStyleBackColor = True
        '
        'frmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(413, 315)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Direcciones de clientes y empresas"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnDocumento As System.Windows.Forms.Button
    Friend WithEvents BtnPersonas As System.Windows.Forms.Button
    Friend WithEvents BtnUnion As System.Windows.Forms.Button
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents btnSeguridad As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button

End Class
