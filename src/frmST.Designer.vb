<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmST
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.STtextKey = New System.Windows.Forms.TextBox
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        Me.STlblOS = New System.Windows.Forms.Label
        Me.STlabelKeyDn = New System.Windows.Forms.Label
        Me.STlabelKeyPres = New System.Windows.Forms.Label
        Me.STlblVER = New System.Windows.Forms.Label
        Me.STlblPANT = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.Text = "Control Teclas"
        '
        'STtextKey
        '
        Me.STtextKey.Location = New System.Drawing.Point(100, 12)
        Me.STtextKey.MaxLength = 1
        Me.STtextKey.Name = "STtextKey"
        Me.STtextKey.Size = New System.Drawing.Size(34, 21)
        Me.STtextKey.TabIndex = 1
        '
        'STlblOS
        '
        Me.STlblOS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.STlblOS.Location = New System.Drawing.Point(4, 46)
        Me.STlblOS.Name = "STlblOS"
        Me.STlblOS.Size = New System.Drawing.Size(226, 20)
        Me.STlblOS.Text = "Versión"
        '
        'STlabelKeyDn
        '
        Me.STlabelKeyDn.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.STlabelKeyDn.Location = New System.Drawing.Point(149, 12)
        Me.STlabelKeyDn.Name = "STlabelKeyDn"
        Me.STlabelKeyDn.Size = New System.Drawing.Size(36, 20)
        '
        'STlabelKeyPres
        '
        Me.STlabelKeyPres.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.STlabelKeyPres.Location = New System.Drawing.Point(194, 12)
        Me.STlabelKeyPres.Name = "STlabelKeyPres"
        Me.STlabelKeyPres.Size = New System.Drawing.Size(36, 20)
        '
        'STlblVER
        '
        Me.STlblVER.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.STlblVER.Location = New System.Drawing.Point(4, 66)
        Me.STlblVER.Name = "STlblVER"
        Me.STlblVER.Size = New System.Drawing.Size(226, 20)
        Me.STlblVER.Text = "Versión +"
        '
        'STlblPANT
        '
        Me.STlblPANT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.STlblPANT.Location = New System.Drawing.Point(4, 86)
        Me.STlblPANT.Name = "STlblPANT"
        Me.STlblPANT.Size = New System.Drawing.Size(226, 20)
        Me.STlblPANT.Text = "Pantalla"
        '
        'frmST
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.STlblPANT)
        Me.Controls.Add(Me.STlblVER)
        Me.Controls.Add(Me.STlabelKeyPres)
        Me.Controls.Add(Me.STlabelKeyDn)
        Me.Controls.Add(Me.STtextKey)
        Me.Controls.Add(Me.STlblOS)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmST"
        Me.Text = "Test Servicio Técnico"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents STtextKey As System.Windows.Forms.TextBox
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents STlblOS As System.Windows.Forms.Label
    Friend WithEvents STlabelKeyDn As System.Windows.Forms.Label
    Friend WithEvents STlabelKeyPres As System.Windows.Forms.Label
    Friend WithEvents STlblVER As System.Windows.Forms.Label
    Friend WithEvents STlblPANT As System.Windows.Forms.Label
End Class
