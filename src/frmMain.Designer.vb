<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage_Intro = New System.Windows.Forms.TabPage
        Me.InpButCancelarRegistro = New System.Windows.Forms.Button
        Me.inpPanel1 = New System.Windows.Forms.Panel
        Me.InpTextBox1 = New System.Windows.Forms.TextBox
        Me.InpLabel1 = New System.Windows.Forms.Label
        Me.InpPanel2 = New System.Windows.Forms.Panel
        Me.InpTextBox2 = New System.Windows.Forms.TextBox
        Me.InpLabel2 = New System.Windows.Forms.Label
        Me.InpPanel3 = New System.Windows.Forms.Panel
        Me.InpTextBox3 = New System.Windows.Forms.TextBox
        Me.InpLabel3 = New System.Windows.Forms.Label
        Me.InpPanel4 = New System.Windows.Forms.Panel
        Me.InpTextBox4 = New System.Windows.Forms.TextBox
        Me.InpLabel4 = New System.Windows.Forms.Label
        Me.InpPanel0 = New System.Windows.Forms.Panel
        Me.inpTextNumeric = New System.Windows.Forms.TextBox
        Me.InpButMas = New System.Windows.Forms.Button
        Me.InpButMenos = New System.Windows.Forms.Button
        Me.InpLabel0 = New System.Windows.Forms.Label
        Me.InpNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.InpButConfirmarRegistro = New System.Windows.Forms.Button
        Me.TabPage_LookUp = New System.Windows.Forms.TabPage
        Me.miGridLookUp = New System.Windows.Forms.DataGrid
        Me.TabPage_Output = New System.Windows.Forms.TabPage
        Me.OutButBorrarList = New System.Windows.Forms.Button
        Me.OutListBox = New System.Windows.Forms.ListBox
        Me.OutPanelUltimoRegistro = New System.Windows.Forms.Panel
        Me.OutUltReg_label3 = New System.Windows.Forms.Label
        Me.OutUltReg_label2 = New System.Windows.Forms.Label
        Me.OutUltReg_label1 = New System.Windows.Forms.Label
        Me.TabPage_Export = New System.Windows.Forms.TabPage
        Me.ExpButComenzarExportacion = New System.Windows.Forms.Button
        Me.ExpButDialog = New System.Windows.Forms.Button
        Me.ExpLabel1 = New System.Windows.Forms.Label
        Me.ExpTextBoxFile = New System.Windows.Forms.TextBox
        Me.TabPage_Test = New System.Windows.Forms.TabPage
        Me.AcercaDeTest = New System.Windows.Forms.Panel
        Me.TextButSAT = New System.Windows.Forms.Button
        Me.TextButREFRESCAR = New System.Windows.Forms.Button
        Me.TestButPLUS = New System.Windows.Forms.Button
        Me.TestButLookUp = New System.Windows.Forms.Button
        Me.TestButInterface = New System.Windows.Forms.Button
        Me.AcercaDeNormal = New System.Windows.Forms.Panel
        Me.lblSO = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.lblCopyRight = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.TimerConfirmacionAutomatica = New System.Windows.Forms.Timer
        Me.TabPageExit = New System.Windows.Forms.TabPage
        Me.Button_Exit = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Intro.SuspendLayout()
        Me.inpPanel1.SuspendLayout()
        Me.InpPanel2.SuspendLayout()
        Me.InpPanel3.SuspendLayout()
        Me.InpPanel4.SuspendLayout()
        Me.InpPanel0.SuspendLayout()
        Me.TabPage_LookUp.SuspendLayout()
        Me.TabPage_Output.SuspendLayout()
        Me.OutPanelUltimoRegistro.SuspendLayout()
        Me.TabPage_Export.SuspendLayout()
        Me.TabPage_Test.SuspendLayout()
        Me.AcercaDeTest.SuspendLayout()
        Me.AcercaDeNormal.SuspendLayout()
        Me.TabPageExit.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage_Intro)
        Me.TabControl1.Controls.Add(Me.TabPage_LookUp)
        Me.TabControl1.Controls.Add(Me.TabPage_Output)
        Me.TabControl1.Controls.Add(Me.TabPage_Export)
        Me.TabControl1.Controls.Add(Me.TabPage_Test)
        Me.TabControl1.Controls.Add(Me.TabPageExit)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 294)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage_Intro
        '
        Me.TabPage_Intro.Controls.Add(Me.InpButCancelarRegistro)
        Me.TabPage_Intro.Controls.Add(Me.inpPanel1)
        Me.TabPage_Intro.Controls.Add(Me.InpPanel2)
        Me.TabPage_Intro.Controls.Add(Me.InpPanel3)
        Me.TabPage_Intro.Controls.Add(Me.InpPanel4)
        Me.TabPage_Intro.Controls.Add(Me.InpPanel0)
        Me.TabPage_Intro.Controls.Add(Me.InpButConfirmarRegistro)
        Me.TabPage_Intro.Location = New System.Drawing.Point(0, 0)
        Me.TabPage_Intro.Name = "TabPage_Intro"
        Me.TabPage_Intro.Size = New System.Drawing.Size(240, 271)
        Me.TabPage_Intro.Text = "Input"
        '
        'InpButCancelarRegistro
        '
        Me.InpButCancelarRegistro.BackColor = System.Drawing.Color.Red
        Me.InpButCancelarRegistro.ForeColor = System.Drawing.Color.White
        Me.InpButCancelarRegistro.Location = New System.Drawing.Point(12, 223)
        Me.InpButCancelarRegistro.Name = "InpButCancelarRegistro"
        Me.InpButCancelarRegistro.Size = New System.Drawing.Size(69, 33)
        Me.InpButCancelarRegistro.TabIndex = 12
        Me.InpButCancelarRegistro.Text = "Cancelar"
        '
        'inpPanel1
        '
        Me.inpPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.inpPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inpPanel1.Controls.Add(Me.InpTextBox1)
        Me.inpPanel1.Controls.Add(Me.InpLabel1)
        Me.inpPanel1.Location = New System.Drawing.Point(5, 6)
        Me.inpPanel1.Name = "inpPanel1"
        Me.inpPanel1.Size = New System.Drawing.Size(229, 56)
        Me.inpPanel1.Visible = False
        '
        'InpTextBox1
        '
        Me.InpTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InpTextBox1.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold)
        Me.InpTextBox1.Location = New System.Drawing.Point(4, 19)
        Me.InpTextBox1.Name = "InpTextBox1"
        Me.InpTextBox1.Size = New System.Drawing.Size(222, 32)
        Me.InpTextBox1.TabIndex = 0
        '
        'InpLabel1
        '
        Me.InpLabel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InpLabel1.BackColor = System.Drawing.Color.Transparent
        Me.InpLabel1.Location = New System.Drawing.Point(4, 3)
        Me.InpLabel1.Name = "InpLabel1"
        Me.InpLabel1.Size = New System.Drawing.Size(222, 21)
        Me.InpLabel1.Text = "Label1"
        '
        'InpPanel2
        '
        Me.InpPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InpPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.InpPanel2.Controls.Add(Me.InpTextBox2)
        Me.InpPanel2.Controls.Add(Me.InpLabel2)
        Me.InpPanel2.Location = New System.Drawing.Point(5, 64)
        Me.InpPanel2.Name = "InpPanel2"
        Me.InpPanel2.Size = New System.Drawing.Size(229, 45)
        Me.InpPanel2.Visible = False
        '
        'InpTextBox2
        '
        Me.InpTextBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InpTextBox2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.InpTextBox2.Location = New System.Drawing.Point(4, 21)
        Me.InpTextBox2.Name = "InpTextBox2"
        Me.InpTextBox2.Size = New System.Drawing.Size(222, 21)
        Me.InpTextBox2.TabIndex = 0
        '
        'InpLabel2
        '
        Me.InpLabel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InpLabel2.BackColor = System.Drawing.Color.Transparent
        Me.InpLabel2.Location = New System.Drawing.Point(4, 3)
        Me.InpLabel2.Name = "InpLabel2"
        Me.InpLabel2.Size = New System.Drawing.Size(222, 21)
        Me.InpLabel2.Text = "Label2"
        '
        'InpPanel3
        '
        Me.InpPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.InpPanel3.Controls.Add(Me.InpTextBox3)
        Me.InpPanel3.Controls.Add(Me.InpLabel3)
        Me.InpPanel3.Location = New System.Drawing.Point(5, 111)
        Me.InpPanel3.Name = "InpPanel3"
        Me.InpPanel3.Size = New System.Drawing.Size(110, 45)
        Me.InpPanel3.Visible = False
        '
        'InpTextBox3
        '
        Me.InpTextBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InpTextBox3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.InpTextBox3.Location = New System.Drawing.Point(3, 21)
        Me.InpTextBox3.Name = "InpTextBox3"
        Me.InpTextBox3.Size = New System.Drawing.Size(103, 21)
        Me.InpTextBox3.TabIndex = 0
        '
        'InpLabel3
        '
        Me.InpLabel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InpLabel3.BackColor = System.Drawing.Color.Transparent
        Me.InpLabel3.Location = New System.Drawing.Point(4, 3)
        Me.InpLabel3.Name = "InpLabel3"
        Me.InpLabel3.Size = New System.Drawing.Size(103, 21)
        Me.InpLabel3.Text = "Label3"
        '
        'InpPanel4
        '
        Me.InpPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.InpPanel4.Controls.Add(Me.InpTextBox4)
        Me.InpPanel4.Controls.Add(Me.InpLabel4)
        Me.InpPanel4.Location = New System.Drawing.Point(124, 111)
        Me.InpPanel4.Name = "InpPanel4"
        Me.InpPanel4.Size = New System.Drawing.Size(110, 45)
        Me.InpPanel4.Visible = False
        '
        'InpTextBox4
        '
        Me.InpTextBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InpTextBox4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.InpTextBox4.Location = New System.Drawing.Point(4, 21)
        Me.InpTextBox4.Name = "InpTextBox4"
        Me.InpTextBox4.Size = New System.Drawing.Size(103, 21)
        Me.InpTextBox4.TabIndex = 0
        '
        'InpLabel4
        '
        Me.InpLabel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InpLabel4.BackColor = System.Drawing.Color.Transparent
        Me.InpLabel4.Location = New System.Drawing.Point(4, 3)
        Me.InpLabel4.Name = "InpLabel4"
        Me.InpLabel4.Size = New System.Drawing.Size(103, 21)
        Me.InpLabel4.Text = "Label4"
        '
        'InpPanel0
        '
        Me.InpPanel0.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InpPanel0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.InpPanel0.Controls.Add(Me.inpTextNumeric)
        Me.InpPanel0.Controls.Add(Me.InpButMas)
        Me.InpPanel0.Controls.Add(Me.InpButMenos)
        Me.InpPanel0.Controls.Add(Me.InpLabel0)
        Me.InpPanel0.Controls.Add(Me.InpNumericUpDown)
        Me.InpPanel0.Location = New System.Drawing.Point(5, 159)
        Me.InpPanel0.Name = "InpPanel0"
        Me.InpPanel0.Size = New System.Drawing.Size(229, 59)
        Me.InpPanel0.Visible = False
        '
        'inpTextNumeric
        '
        Me.inpTextNumeric.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.inpTextNumeric.Location = New System.Drawing.Point(64, 23)
        Me.inpTextNumeric.Name = "inpTextNumeric"
        Me.inpTextNumeric.Size = New System.Drawing.Size(75, 29)
        Me.inpTextNumeric.TabIndex = 0
        '
        'InpButMas
        '
        Me.InpButMas.BackColor = System.Drawing.Color.Gray
        Me.InpButMas.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Bold)
        Me.InpButMas.ForeColor = System.Drawing.Color.White
        Me.InpButMas.Location = New System.Drawing.Point(170, 23)
        Me.InpButMas.Name = "InpButMas"
        Me.InpButMas.Size = New System.Drawing.Size(42, 30)
        Me.InpButMas.TabIndex = 2
        Me.InpButMas.TabStop = False
        Me.InpButMas.Text = "+"
        '
        'InpButMenos
        '
        Me.InpButMenos.BackColor = System.Drawing.Color.Gray
        Me.InpButMenos.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Bold)
        Me.InpButMenos.ForeColor = System.Drawing.Color.White
        Me.InpButMenos.Location = New System.Drawing.Point(14, 23)
        Me.InpButMenos.Name = "InpButMenos"
        Me.InpButMenos.Size = New System.Drawing.Size(42, 30)
        Me.InpButMenos.TabIndex = 1
        Me.InpButMenos.TabStop = False
        Me.InpButMenos.Text = "-"
        '
        'InpLabel0
        '
        Me.InpLabel0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InpLabel0.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.InpLabel0.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.InpLabel0.ForeColor = System.Drawing.Color.White
        Me.InpLabel0.Location = New System.Drawing.Point(0, 0)
        Me.InpLabel0.Name = "InpLabel0"
        Me.InpLabel0.Size = New System.Drawing.Size(229, 20)
        Me.InpLabel0.Text = "Inventario"
        Me.InpLabel0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'InpNumericUpDown
        '
        Me.InpNumericUpDown.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.InpNumericUpDown.Location = New System.Drawing.Point(64, 23)
        Me.InpNumericUpDown.Name = "InpNumericUpDown"
        Me.InpNumericUpDown.ReadOnly = True
        Me.InpNumericUpDown.Size = New System.Drawing.Size(100, 30)
        Me.InpNumericUpDown.TabIndex = 0
        Me.InpNumericUpDown.TabStop = False
        Me.InpNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'InpButConfirmarRegistro
        '
        Me.InpButConfirmarRegistro.BackColor = System.Drawing.Color.Green
        Me.InpButConfirmarRegistro.ForeColor = System.Drawing.Color.White
        Me.InpButConfirmarRegistro.Location = New System.Drawing.Point(89, 223)
        Me.InpButConfirmarRegistro.Name = "InpButConfirmarRegistro"
        Me.InpButConfirmarRegistro.Size = New System.Drawing.Size(135, 33)
        Me.InpButConfirmarRegistro.TabIndex = 11
        Me.InpButConfirmarRegistro.Text = "Confirmar"
        '
        'TabPage_LookUp
        '
        Me.TabPage_LookUp.Controls.Add(Me.miGridLookUp)
        Me.TabPage_LookUp.Location = New System.Drawing.Point(0, 0)
        Me.TabPage_LookUp.Name = "TabPage_LookUp"
        Me.TabPage_LookUp.Size = New System.Drawing.Size(240, 271)
        Me.TabPage_LookUp.Text = "LookUp"
        '
        'miGridLookUp
        '
        Me.miGridLookUp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.miGridLookUp.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.miGridLookUp.Location = New System.Drawing.Point(0, 0)
        Me.miGridLookUp.Name = "miGridLookUp"
        Me.miGridLookUp.Size = New System.Drawing.Size(237, 269)
        Me.miGridLookUp.TabIndex = 7
        '
        'TabPage_Output
        '
        Me.TabPage_Output.Controls.Add(Me.OutButBorrarList)
        Me.TabPage_Output.Controls.Add(Me.OutListBox)
        Me.TabPage_Output.Controls.Add(Me.OutPanelUltimoRegistro)
        Me.TabPage_Output.Location = New System.Drawing.Point(0, 0)
        Me.TabPage_Output.Name = "TabPage_Output"
        Me.TabPage_Output.Size = New System.Drawing.Size(240, 271)
        Me.TabPage_Output.Text = "Output"
        '
        'OutButBorrarList
        '
        Me.OutButBorrarList.BackColor = System.Drawing.Color.Red
        Me.OutButBorrarList.Enabled = False
        Me.OutButBorrarList.ForeColor = System.Drawing.Color.White
        Me.OutButBorrarList.Location = New System.Drawing.Point(8, 176)
        Me.OutButBorrarList.Name = "OutButBorrarList"
        Me.OutButBorrarList.Size = New System.Drawing.Size(225, 19)
        Me.OutButBorrarList.TabIndex = 6
        Me.OutButBorrarList.TabStop = False
        Me.OutButBorrarList.Text = "Borrar Registro Seleccionado"
        '
        'OutListBox
        '
        Me.OutListBox.Location = New System.Drawing.Point(10, 3)
        Me.OutListBox.Name = "OutListBox"
        Me.OutListBox.Size = New System.Drawing.Size(221, 170)
        Me.OutListBox.TabIndex = 2
        '
        'OutPanelUltimoRegistro
        '
        Me.OutPanelUltimoRegistro.Anchor = CType(0, System.Windows.Forms.AnchorStyles)
        Me.OutPanelUltimoRegistro.BackColor = System.Drawing.Color.AliceBlue
        Me.OutPanelUltimoRegistro.Controls.Add(Me.OutUltReg_label3)
        Me.OutPanelUltimoRegistro.Controls.Add(Me.OutUltReg_label2)
        Me.OutPanelUltimoRegistro.Controls.Add(Me.OutUltReg_label1)
        Me.OutPanelUltimoRegistro.Location = New System.Drawing.Point(9, 200)
        Me.OutPanelUltimoRegistro.Name = "OutPanelUltimoRegistro"
        Me.OutPanelUltimoRegistro.Size = New System.Drawing.Size(223, 59)
        '
        'OutUltReg_label3
        '
        Me.OutUltReg_label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OutUltReg_label3.BackColor = System.Drawing.Color.Transparent
        Me.OutUltReg_label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.OutUltReg_label3.Location = New System.Drawing.Point(4, 40)
        Me.OutUltReg_label3.Name = "OutUltReg_label3"
        Me.OutUltReg_label3.Size = New System.Drawing.Size(216, 15)
        '
        'OutUltReg_label2
        '
        Me.OutUltReg_label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OutUltReg_label2.BackColor = System.Drawing.Color.Transparent
        Me.OutUltReg_label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.OutUltReg_label2.Location = New System.Drawing.Point(4, 22)
        Me.OutUltReg_label2.Name = "OutUltReg_label2"
        Me.OutUltReg_label2.Size = New System.Drawing.Size(216, 15)
        '
        'OutUltReg_label1
        '
        Me.OutUltReg_label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OutUltReg_label1.BackColor = System.Drawing.Color.Transparent
        Me.OutUltReg_label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.OutUltReg_label1.Location = New System.Drawing.Point(4, 4)
        Me.OutUltReg_label1.Name = "OutUltReg_label1"
        Me.OutUltReg_label1.Size = New System.Drawing.Size(216, 15)
        Me.OutUltReg_label1.Text = "Ultimo Registro"
        '
        'TabPage_Export
        '
        Me.TabPage_Export.Controls.Add(Me.ExpButComenzarExportacion)
        Me.TabPage_Export.Controls.Add(Me.ExpButDialog)
        Me.TabPage_Export.Controls.Add(Me.ExpLabel1)
        Me.TabPage_Export.Controls.Add(Me.ExpTextBoxFile)
        Me.TabPage_Export.Location = New System.Drawing.Point(0, 0)
        Me.TabPage_Export.Name = "TabPage_Export"
        Me.TabPage_Export.Size = New System.Drawing.Size(240, 271)
        Me.TabPage_Export.Text = "Export"
        '
        'ExpButComenzarExportacion
        '
        Me.ExpButComenzarExportacion.Enabled = False
        Me.ExpButComenzarExportacion.Location = New System.Drawing.Point(31, 155)
        Me.ExpButComenzarExportacion.Name = "ExpButComenzarExportacion"
        Me.ExpButComenzarExportacion.Size = New System.Drawing.Size(173, 56)
        Me.ExpButComenzarExportacion.TabIndex = 3
        Me.ExpButComenzarExportacion.Text = "Comenzar la Exportación"
        '
        'ExpButDialog
        '
        Me.ExpButDialog.Location = New System.Drawing.Point(202, 48)
        Me.ExpButDialog.Name = "ExpButDialog"
        Me.ExpButDialog.Size = New System.Drawing.Size(27, 20)
        Me.ExpButDialog.TabIndex = 2
        Me.ExpButDialog.Text = "..."
        '
        'ExpLabel1
        '
        Me.ExpLabel1.Location = New System.Drawing.Point(8, 25)
        Me.ExpLabel1.Name = "ExpLabel1"
        Me.ExpLabel1.Size = New System.Drawing.Size(225, 20)
        Me.ExpLabel1.Text = "Grabar los datos en:"
        '
        'ExpTextBoxFile
        '
        Me.ExpTextBoxFile.Location = New System.Drawing.Point(8, 48)
        Me.ExpTextBoxFile.Name = "ExpTextBoxFile"
        Me.ExpTextBoxFile.Size = New System.Drawing.Size(192, 21)
        Me.ExpTextBoxFile.TabIndex = 0
        '
        'TabPage_Test
        '
        Me.TabPage_Test.Controls.Add(Me.AcercaDeTest)
        Me.TabPage_Test.Controls.Add(Me.AcercaDeNormal)
        Me.TabPage_Test.Location = New System.Drawing.Point(0, 0)
        Me.TabPage_Test.Name = "TabPage_Test"
        Me.TabPage_Test.Size = New System.Drawing.Size(240, 271)
        Me.TabPage_Test.Text = "?"
        '
        'AcercaDeTest
        '
        Me.AcercaDeTest.Controls.Add(Me.TextButSAT)
        Me.AcercaDeTest.Controls.Add(Me.TextButREFRESCAR)
        Me.AcercaDeTest.Controls.Add(Me.TestButPLUS)
        Me.AcercaDeTest.Controls.Add(Me.TestButLookUp)
        Me.AcercaDeTest.Controls.Add(Me.TestButInterface)
        Me.AcercaDeTest.Location = New System.Drawing.Point(16, 165)
        Me.AcercaDeTest.Name = "AcercaDeTest"
        Me.AcercaDeTest.Size = New System.Drawing.Size(203, 100)
        Me.AcercaDeTest.Visible = False
        '
        'TextButSAT
        '
        Me.TextButSAT.Location = New System.Drawing.Point(152, 73)
        Me.TextButSAT.Name = "TextButSAT"
        Me.TextButSAT.Size = New System.Drawing.Size(43, 24)
        Me.TextButSAT.TabIndex = 7
        Me.TextButSAT.Text = "S.T."
        '
        'TextButREFRESCAR
        '
        Me.TextButREFRESCAR.Location = New System.Drawing.Point(3, 73)
        Me.TextButREFRESCAR.Name = "TextButREFRESCAR"
        Me.TextButREFRESCAR.Size = New System.Drawing.Size(143, 24)
        Me.TextButREFRESCAR.TabIndex = 6
        Me.TextButREFRESCAR.Text = "Refrescar Interface"
        '
        'TestButPLUS
        '
        Me.TestButPLUS.Location = New System.Drawing.Point(3, 50)
        Me.TestButPLUS.Name = "TestButPLUS"
        Me.TestButPLUS.Size = New System.Drawing.Size(192, 20)
        Me.TestButPLUS.TabIndex = 5
        Me.TestButPLUS.Text = "Crear PLUS.TXT"
        '
        'TestButLookUp
        '
        Me.TestButLookUp.Location = New System.Drawing.Point(4, 26)
        Me.TestButLookUp.Name = "TestButLookUp"
        Me.TestButLookUp.Size = New System.Drawing.Size(192, 20)
        Me.TestButLookUp.TabIndex = 4
        Me.TestButLookUp.Text = "Crear LOOKUP.INI"
        '
        'TestButInterface
        '
        Me.TestButInterface.Location = New System.Drawing.Point(4, 2)
        Me.TestButInterface.Name = "TestButInterface"
        Me.TestButInterface.Size = New System.Drawing.Size(192, 20)
        Me.TestButInterface.TabIndex = 3
        Me.TestButInterface.Text = "Crear INTERFACE.INI"
        '
        'AcercaDeNormal
        '
        Me.AcercaDeNormal.Controls.Add(Me.lblSO)
        Me.AcercaDeNormal.Controls.Add(Me.PictureBox1)
        Me.AcercaDeNormal.Controls.Add(Me.Label2)
        Me.AcercaDeNormal.Controls.Add(Me.LinkLabel2)
        Me.AcercaDeNormal.Controls.Add(Me.LinkLabel1)
        Me.AcercaDeNormal.Controls.Add(Me.lblCopyRight)
        Me.AcercaDeNormal.Controls.Add(Me.PictureBox2)
        Me.AcercaDeNormal.Location = New System.Drawing.Point(7, 7)
        Me.AcercaDeNormal.Name = "AcercaDeNormal"
        Me.AcercaDeNormal.Size = New System.Drawing.Size(226, 152)
        '
        'lblSO
        '
        Me.lblSO.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblSO.Location = New System.Drawing.Point(4, 142)
        Me.lblSO.Name = "lblSO"
        Me.lblSO.Size = New System.Drawing.Size(156, 11)
        Me.lblSO.Text = "Label1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(162, 88)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(28, 123)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 20)
        Me.Label2.Text = "Versión 1.0 RC"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Location = New System.Drawing.Point(9, 102)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(130, 20)
        Me.LinkLabel2.TabIndex = 2
        Me.LinkLabel2.Text = "www.mivarex.es"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(9, 82)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(130, 20)
        Me.LinkLabel1.TabIndex = 1
        Me.LinkLabel1.Text = "www.nordetor.es"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCopyRight
        '
        Me.lblCopyRight.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblCopyRight.Location = New System.Drawing.Point(4, 4)
        Me.lblCopyRight.Name = "lblCopyRight"
        Me.lblCopyRight.Size = New System.Drawing.Size(219, 82)
        Me.lblCopyRight.Text = "HiperScan Captura de Datos es un software creado por NORDETOR Software  para HIPERMA" & _
        "CO." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(c) NORDETOR Software, S.L. Todos los derechos reservados." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, -4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox2.Visible = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Archivos de Texto|*.txt"
        '
        'TimerConfirmacionAutomatica
        '
        Me.TimerConfirmacionAutomatica.Interval = 1000
        '
        'TabPageExit
        '
        Me.TabPageExit.Controls.Add(Me.Button_Exit)
        Me.TabPageExit.Location = New System.Drawing.Point(0, 0)
        Me.TabPageExit.Name = "TabPageExit"
        Me.TabPageExit.Size = New System.Drawing.Size(240, 271)
        Me.TabPageExit.Text = ">>"
        '
        'Button_Exit
        '
        Me.Button_Exit.BackColor = System.Drawing.Color.Red
        Me.Button_Exit.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Exit.ForeColor = System.Drawing.Color.White
        Me.Button_Exit.Location = New System.Drawing.Point(30, 27)
        Me.Button_Exit.Name = "Button_Exit"
        Me.Button_Exit.Size = New System.Drawing.Size(173, 56)
        Me.Button_Exit.TabIndex = 4
        Me.Button_Exit.Text = "Salir"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.Text = "HiperScan 1.0"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Intro.ResumeLayout(False)
        Me.inpPanel1.ResumeLayout(False)
        Me.InpPanel2.ResumeLayout(False)
        Me.InpPanel3.ResumeLayout(False)
        Me.InpPanel4.ResumeLayout(False)
        Me.InpPanel0.ResumeLayout(False)
        Me.TabPage_LookUp.ResumeLayout(False)
        Me.TabPage_Output.ResumeLayout(False)
        Me.OutPanelUltimoRegistro.ResumeLayout(False)
        Me.TabPage_Export.ResumeLayout(False)
        Me.TabPage_Test.ResumeLayout(False)
        Me.AcercaDeTest.ResumeLayout(False)
        Me.AcercaDeNormal.ResumeLayout(False)
        Me.TabPageExit.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_LookUp As System.Windows.Forms.TabPage
    Friend WithEvents miGridLookUp As System.Windows.Forms.DataGrid
    Friend WithEvents TabPage_Output As System.Windows.Forms.TabPage
    Friend WithEvents OutPanelUltimoRegistro As System.Windows.Forms.Panel
    Friend WithEvents OutUltReg_label3 As System.Windows.Forms.Label
    Friend WithEvents OutUltReg_label2 As System.Windows.Forms.Label
    Friend WithEvents OutUltReg_label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage_Export As System.Windows.Forms.TabPage
    Friend WithEvents ExpLabel1 As System.Windows.Forms.Label
    Friend WithEvents ExpTextBoxFile As System.Windows.Forms.TextBox
    Friend WithEvents ExpButDialog As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ExpButComenzarExportacion As System.Windows.Forms.Button
    Friend WithEvents TabPage_Intro As System.Windows.Forms.TabPage
    Friend WithEvents InpButConfirmarRegistro As System.Windows.Forms.Button
    Friend WithEvents InpPanel0 As System.Windows.Forms.Panel
    Friend WithEvents InpButMas As System.Windows.Forms.Button
    Friend WithEvents InpButMenos As System.Windows.Forms.Button
    Friend WithEvents InpLabel0 As System.Windows.Forms.Label
    Friend WithEvents InpNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents InpPanel4 As System.Windows.Forms.Panel
    Friend WithEvents InpTextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents InpLabel4 As System.Windows.Forms.Label
    Friend WithEvents InpPanel3 As System.Windows.Forms.Panel
    Friend WithEvents InpTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents InpLabel3 As System.Windows.Forms.Label
    Friend WithEvents InpPanel2 As System.Windows.Forms.Panel
    Friend WithEvents InpTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents InpLabel2 As System.Windows.Forms.Label
    Friend WithEvents inpPanel1 As System.Windows.Forms.Panel
    Friend WithEvents InpTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents InpLabel1 As System.Windows.Forms.Label
    Friend WithEvents TabPage_Test As System.Windows.Forms.TabPage
    Friend WithEvents InpButCancelarRegistro As System.Windows.Forms.Button
    Friend WithEvents OutListBox As System.Windows.Forms.ListBox
    Friend WithEvents AcercaDeTest As System.Windows.Forms.Panel
    Friend WithEvents TestButPLUS As System.Windows.Forms.Button
    Friend WithEvents TestButLookUp As System.Windows.Forms.Button
    Friend WithEvents TestButInterface As System.Windows.Forms.Button
    Friend WithEvents AcercaDeNormal As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCopyRight As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextButREFRESCAR As System.Windows.Forms.Button
    Friend WithEvents inpTextNumeric As System.Windows.Forms.TextBox
    Friend WithEvents OutButBorrarList As System.Windows.Forms.Button
    Friend WithEvents TimerConfirmacionAutomatica As System.Windows.Forms.Timer
    Friend WithEvents TextButSAT As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSO As System.Windows.Forms.Label
    Friend WithEvents TabPageExit As System.Windows.Forms.TabPage
    Friend WithEvents Button_Exit As System.Windows.Forms.Button
End Class
