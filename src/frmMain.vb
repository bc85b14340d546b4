' Main capture form. At load it reads two INI files from the program folder. The interface file
' describes five input panels (four text boxes plus a quantity spinner) and the export settings.
' The lookup file describes a delimited data file, which is loaded into a grid. Leaving an
' editable field that has a lookup column searches the grid and fills the read-only fields from
' the matching row. Confirming a record joins the marked fields with the export separator, adds
' that line to the output list and appends it to LastScan.log. That log keeps unexported lines
' between sessions until an export deletes it. Lee_Interface and Lee_LookUp must run before
' De_LookUp_a_Grid, which depends on the lookup path, separator and field settings they fill.
Imports System.IO
Imports System.Environment


Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region "Propiedades del programa"
    ''' <summary>
    ''' Values from the [General] section of interface.ini, kept as text: "1" in OKAuto arms the
    ''' auto-confirm timer, and a positive OKInterval becomes that timer's interval.
    ''' </summary>
    Private Structure defGeneral
        Dim OKAuto As String
        Dim OKInterval As String
    End Structure
    Dim miGeneral As defGeneral
    ''' <summary>
    ''' Export path and separator; the separator also joins the fields of every captured line in
    ''' GrabarRegistro, not just the exported file.
    ''' </summary>
    Private Structure defExport
        Dim Fichero As String
        Dim SeparadorCampos As String
    End Structure
    Dim miExport As defExport
    ''' <summary>
    ''' Settings of one input panel, read from section "Campo N" and kept as strings; numeric ones
    ''' are converted implicitly when assigned to control properties, so a non-numeric entry raises
    ''' an error that Lee_Interface reports, and the remaining panels are then not set up.
    ''' </summary>
    Private Structure defPanel
        Dim LabelNombre As String
        Dim CampoInput As String
        Dim MaximoCaracteres As String
        Dim ValorMinimo As String
        Dim ValorMaximo As String
        ''' <summary>
        ''' Column index into the lookup grid: for an editable panel it is the column searched, for
        ''' a read-only panel the column copied from the matching row.
        ''' </summary>
        Dim LookUp As String
        Dim GrabarEnFicheroDeSalida As String
        Dim BackColor As String
        Dim Top As String
        Dim Left As String
        Dim Width As String
        Dim Height As String
    End Structure
    ''' <summary>
    ''' Five panels, indices 0 to 4: index 0 is the quantity spinner InpPanel0, indices 1 to 4 map
    ''' to InpTextBox1 to InpTextBox4.
    ''' </summary>
    Dim miPanel(4) As defPanel
#End Region
#Region "Propiedades LookUp"
    ''' <summary>
    ''' Settings from the [General] section of lookup.ini describing the delimited lookup file.
    ''' </summary>
    Private Structure defLookUp
        Dim Fichero As String
        Dim SeparadorCampos As String
        Dim MaximoCamposLectura As String
        Dim NumeroCampoID As String
        Dim MensajeDeErrorCuandoNoExisteID As String
    End Structure
    Private miLookUp As defLookUp
    ''' <summary>
    ''' One lookup column: Nombre is the grid column and header name, ID the zero-based position of
    ''' the value in each split line, Width the grid column width as text.
    ''' </summary>
    Private Structure defLookUpCampos
        Dim Nombre As String
        Dim Tipo As String
        Dim Width As String
        Dim ID As String
    End Structure
    ''' <summary>
    ''' The loops use indices 1 to 9, matching sections "Campo 1" to "Campo 9" of lookup.ini.
    ''' </summary>
    Private miLookUpCampo(9) As defLookUpCampos
    ''' <summary>
    ''' Number of rows added from the lookup file; it bounds the search loop in Busca_PLU and
    ''' appears in the grid-load error message.
    ''' </summary>
    Private miLookUp_RowsCount As Integer
    ''' <summary>
    ''' Set after a failed lookup with the not-found message enabled, so focus arriving at the
    ''' quantity box is sent back to the first field.
    ''' </summary>
    Private miNoRegistroNoContinuar As Boolean = False
#End Region


    ''' <summary>
    ''' Folder holding interface.ini, lookup.ini and LastScan.log; it must be set before any of
    ''' those files is read or written.
    ''' </summary>
    Private MiPathPrograma As String = ""

    ''' <summary>
    ''' The chosen file name is copied only when it is non-empty; setting the text box also fires
    ''' ExpTextBoxFile_TextChanged, which stores the path again and enables the export button.
    ''' </summary>
    Private Sub ExpButDialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpButDialog.Click
        With SaveFileDialog1
            .ShowDialog()
            If .FileName > "" Then
                Me.ExpTextBoxFile.Text = .FileName
                miExport.Fichero = Me.ExpTextBoxFile.Text
            End If
        End With

    End Sub

    ''' <summary>
    ''' Keeps the export path in step with manual typing and enables export only while a path is
    ''' present.
    ''' </summary>
    Private Sub ExpTextBoxFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpTextBoxFile.TextChanged
        miExport.Fichero = Me.ExpTextBoxFile.Text
        If Me.ExpTextBoxFile.Text > "" Then
            Me.ExpButComenzarExportacion.Enabled = True
        Else
            Me.ExpButComenzarExportacion.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The empty Catch swallows the error the spinner raises when the step would pass Minimum, so
    ''' the value stays at the limit.
    ''' </summary>
    Private Sub InpButMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpButMenos.Click
        Try
            Me.InpNumericUpDown.Value -= 1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same as the minus button, for stepping above Maximum.
    ''' </summary>
    Private Sub InpButMas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpButMas.Click
        Try
            Me.InpNumericUpDown.Value += 1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' On Windows CE 5.0, backgrounds are forced to white, the alternate logo image is shown
        ' and the button text is black.
        If OSVersion.Platform = PlatformID.WinCE AndAlso OSVersion.Version.Major = 5 And OSVersion.Version.Minor = 0 Then
            Me.AutoScroll = False
            Me.BackColor = Color.White
            TabPage_Intro.BackColor = Color.White
            TabPage_LookUp.BackColor = Color.White
            TabPage_Output.BackColor = Color.White
            TabPage_Export.BackColor = Color.White
            TabPage_Test.BackColor = Color.White
            AcercaDeNormal.BackColor = Color.White
            AcercaDeTest.BackColor = Color.White
            PictureBox1.Image = PictureBox2.Image


            InpButMas.ForeColor = Color.Black
            InpButMenos.ForeColor = Color.Black
            InpButCancelarRegistro.ForeColor = Color.Black
            InpButConfirmarRegistro.ForeColor = Color.Black
            OutButBorrarList.ForeColor = Color.Black

        End If

        ' Window title and about label both show the running assembly's version.
        Dim miAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim miAssemblyName As System.Reflection.AssemblyName = miAssembly.GetName()
        Me.Text = "HiperScan " & miAssemblyName.Version.ToString

        Label2.Text = "Versión " & miAssemblyName.Version.ToString & "RC"

        lblSO.Text = Environment.OSVersion.ToString

        ' Must come before the INI reads below, which build their paths from this folder.
        MiPathPrograma = ModMain.MiGetApplicationDirectory()

        lblCopyRight.Text = "HiperScan Captura de Datos es un software creado por NORDETOR Software  para MIVAREX." & ControlChars.CrLf & ControlChars.CrLf
        lblCopyRight.Text &= "(c) NORDETOR Software, S.L." & ControlChars.CrLf & "Todos los derechos reservados."


        ' Order matters: interface and lookup settings first, then the grid, which needs the
        ' lookup file path, separator and column definitions.
        Lee_Interface()
        Lee_LookUp()
        De_LookUp_a_Grid()


        ' Switching to tab 1 and back to tab 0 fires TabControl1_SelectedIndexChanged each time;
        ' the last call puts focus on InpTextBox1.
        If OSVersion.Platform <> PlatformID.WinCE Then
            TabControl1.SelectedIndex = 1
            TabControl1.SelectedIndex = 0
        End If

        ' Runs last, so lines recovered from LastScan.log go into the output list once the form is
        ' set up.
        Me.LastScan_Leer()

    End Sub

#Region "Procedimientos Propios"
    ''' <summary>
    ''' Builds a DataTable named "PLUS" with one column per named lookup field, adds one row per
    ''' line of the lookup file and binds it to the grid. Example: with separator ";", line
    ''' "123;Pan;0.50" and Campo 1 set to Nombre=Codigo, ID=0, the row gets Codigo="123". A table
    ''' style then sets headers and widths.
    ''' </summary>
    Sub De_LookUp_a_Grid()
        Try
            Dim gridRow As System.Data.DataRow
            Dim gridTable As System.Data.DataTable = New DataTable("PLUS")
            For I As Integer = 1 To 9
                If miLookUpCampo(I).Nombre > "" Then
                    gridTable.Columns.Add(miLookUpCampo(I).Nombre)
                End If
            Next
            ' With no lookup file the grid is bound to a table that has its columns but no rows.
            If System.IO.File.Exists(miLookUp.Fichero) Then
                Dim sr As StreamReader = New StreamReader(miLookUp.Fichero)
                miLookUp_RowsCount = 0
                Dim columnsarray() As String = {}
                Do
                    Dim line2read As String = sr.ReadLine
                    columnsarray = line2read.Split(miLookUp.SeparadorCampos)
                    gridRow = gridTable.NewRow
                    For I As Integer = 1 To 9
                        If miLookUpCampo(I).Nombre > "" Then
                            ' ID picks the split field for this column; a line with too few fields
                            ' raises an error. The message then shows the rows already added, so a
                            ' failure on the fifth line reports 4.
                            gridRow(miLookUpCampo(I).Nombre) = columnsarray(miLookUpCampo(I).ID)
                        End If
                    Next
                    gridTable.Rows.Add(gridRow)
                    miLookUp_RowsCount += 1
                Loop Until sr.EndOfStream
                sr.Close()
            End If

            miGridLookUp.DataSource = gridTable
            Dim ts1 As New System.Windows.Forms.DataGridTableStyle()
            ' The style applies only because its MappingName equals the table name "PLUS".
            ts1.MappingName = gridTable.TableName
            Dim Cmp1 As System.Windows.Forms.DataGridTextBoxColumn

            For I As Integer = 1 To 9
                If miLookUpCampo(I).Nombre > "" Then
                    Cmp1 = New System.Windows.Forms.DataGridTextBoxColumn()
                    With Cmp1
                        .MappingName = miLookUpCampo(I).Nombre
                        .HeaderText = miLookUpCampo(I).Nombre
                        If miLookUpCampo(I).Width > "" Then
                            ' The width text is converted implicitly to an integer.
                            .Width = miLookUpCampo(I).Width
                        End If
                    End With
                    ts1.GridColumnStyles.Add(Cmp1)
                End If
            Next


            ' Clearing first means a refresh replaces the style instead of adding a second one for
            ' the same table name.
            miGridLookUp.TableStyles.Clear()
            miGridLookUp.TableStyles.Add(ts1)
        Catch ex As Exception
            MsgBox("Error en De_LookUp_a_Grid Num:" & miLookUp_RowsCount & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads lookup.ini into miLookUp and miLookUpCampo. If the file cannot be read, the previous
    ''' settings are kept unchanged.
    ''' </summary>
    Sub Lee_LookUp()
        Try
            Dim iniHand As New INIFileHandler()
            Dim VarFileName As String = MiPathPrograma & "\lookup.ini"
            If iniHand.ReadFile(VarFileName) Then
                Me.miLookUp.Fichero = iniHand.Item("General").Item("Fichero")
                Me.miLookUp.SeparadorCampos = iniHand.Item("General").Item("Separador de campos")
                Me.miLookUp.MaximoCamposLectura = iniHand.Item("General").Item("Maximo campos lectura")
                Me.miLookUp.NumeroCampoID = iniHand.Item("General").Item("Numero campo ID")
                Me.miLookUp.MensajeDeErrorCuandoNoExisteID = iniHand.Item("General").Item("Mensaje de error cuando no existe ID")
                For I As Integer = 1 To 9
                    ' Section names are built as "Campo 1" to "Campo 9" from the loop counter.
                    Me.miLookUpCampo(I).Nombre = iniHand.Item("Campo " & I).Item("Nombre")
                    Me.miLookUpCampo(I).Tipo = iniHand.Item("Campo " & I).Item("Tipo")
                    Me.miLookUpCampo(I).Width = iniHand.Item("Campo " & I).Item("Width")
                    Me.miLookUpCampo(I).ID = iniHand.Item("Campo " & I).Item("ID")
                Next

                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Error en Lee_LookUp " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reads interface.ini into miGeneral, miExport and miPanel, then applies each panel's settings
    ''' to its controls. A panel with an empty label is left untouched. Any conversion error stops
    ''' the rest of the setup and shows a message.
    ''' </summary>
    Sub Lee_Interface()
        Try
            Dim iniHand As New INIFileHandler()
            Dim VarFileName As String = MiPathPrograma & "\interface.ini"

            If iniHand.ReadFile(VarFileName) Then
                miGeneral.OKAuto = iniHand.Item("General").Item("OK Auto")
                miGeneral.OKInterval = iniHand.Item("General").Item("OK Intervalo")
                ' The interval is only replaced when the value passes the miEntero check as
                ' greater than zero; otherwise the timer keeps its designer interval.
                If miEntero(miGeneral.OKInterval) > 0 Then
                    TimerConfirmacionAutomatica.Interval = miGeneral.OKInterval

                End If
                miExport.Fichero = iniHand.Item("Export").Item("Fichero")
                miExport.SeparadorCampos = iniHand.Item("Export").Item("Separador de campos")

                ' Assigning the text triggers ExpTextBoxFile_TextChanged, which enables the export
                ' button when a path is configured.
                ExpTextBoxFile.Text = miExport.Fichero

                For I As Integer = 0 To 4
                    miPanel(I).LabelNombre = iniHand.Item("Campo " & I).Item("Label Nombre")
                    miPanel(I).CampoInput = iniHand.Item("Campo " & I).Item("Campo input")
                    miPanel(I).MaximoCaracteres = iniHand.Item("Campo " & I).Item("Maximo Caracteres")
                    miPanel(I).ValorMinimo = iniHand.Item("Campo " & I).Item("Valor Minimo")
                    miPanel(I).ValorMaximo = iniHand.Item("Campo " & I).Item("Valor Maximo")
                    miPanel(I).LookUp = iniHand.Item("Campo " & I).Item("LookUp")
                    miPanel(I).GrabarEnFicheroDeSalida = iniHand.Item("Campo " & I).Item("Grabar en fichero de salida")
                    miPanel(I).BackColor = iniHand.Item("Campo " & I).Item("BackColor")
                    miPanel(I).Top = iniHand.Item("Campo " & I).Item("Top")
                    miPanel(I).Left = iniHand.Item("Campo " & I).Item("Left")
                    miPanel(I).Width = iniHand.Item("Campo " & I).Item("Width")
                    miPanel(I).Height = iniHand.Item("Campo " & I).Item("Height")

                Next
                Dim campo As Integer
                Dim cRed As Integer
                Dim cGreen As Integer
                Dim cBlue As Integer

                ' Panels 1 to 4 repeat the same steps on their own controls; only panel 1 also
                ' takes focus when editable.
                campo = 1
                If miPanel(campo).LabelNombre > "" Then
                    Me.InpLabel1.Text = miPanel(campo).LabelNombre
                    ' Only "1" makes the field editable and reachable with Tab or Enter; any other
                    ' value makes it read-only and skipped, leaving it to be filled by lookup.
                    If miPanel(campo).CampoInput = "1" Then
                        Me.InpTextBox1.ReadOnly = False
                        Me.InpTextBox1.TabStop = True
                        Me.InpTextBox1.Focus()
                    Else
                        Me.InpTextBox1.ReadOnly = True
                        Me.InpTextBox1.TabStop = False
                    End If
                    ' Without a configured limit the field accepts up to 1000 characters.
                    If miPanel(campo).MaximoCaracteres <> "" Then
                        Me.InpTextBox1.MaxLength = miPanel(campo).MaximoCaracteres
                    Else
                        Me.InpTextBox1.MaxLength = 1000
                    End If
                    ' BackColor is "R;G;B"; for example "255;200;0" splits into three parts
                    ' converted to integers, giving Color.FromArgb(255, 200, 0). Fewer than three
                    ' parts raises an error.
                    If miPanel(campo).BackColor <> "" Then
                        Dim ArrayColors() As String
                        ArrayColors = Split(miPanel(campo).BackColor, ";")
                        cRed = ArrayColors(0)
                        cGreen = ArrayColors(1)
                        cBlue = ArrayColors(2)
                        Me.inpPanel1.BackColor = Color.FromArgb(cRed, cGreen, cBlue)
                    Else
                        ' Unconfigured panels take the tab's colour, which is already white on
                        ' Windows CE 5.0 because Load sets it first.
                        Me.inpPanel1.BackColor = Me.TabPage_Intro.BackColor
                    End If
                    Me.InpLabel1.BackColor = Me.inpPanel1.BackColor
                    ' Position and size are overridden only for the values given; the others keep
                    ' their designer values.
                    If miPanel(campo).Top <> "" Then Me.inpPanel1.Top = miPanel(campo).Top
                    If miPanel(campo).Left <> "" Then Me.inpPanel1.Left = miPanel(campo).Left
                    If miPanel(campo).Width <> "" Then Me.inpPanel1.Width = miPanel(campo).Width
                    If miPanel(campo).Height <> "" Then Me.inpPanel1.Height = miPanel(campo).Height


                    Me.inpPanel1.Visible = True
                End If

                campo = 2
                If miPanel(campo).LabelNombre > "" Then
                    Me.InpLabel2.Text = miPanel(campo).LabelNombre
                    If miPanel(campo).CampoInput = "1" Then
                        Me.InpTextBox2.ReadOnly = False
                        Me.InpTextBox2.TabStop = True
                    Else
                        Me.InpTextBox2.ReadOnly = True
                        Me.InpTextBox2.TabStop = False
                    End If
                    If miPanel(campo).MaximoCaracteres <> "" Then
                        Me.InpTextBox2.MaxLength = miPanel(campo).MaximoCaracteres
                    Else
                        Me.InpTextBox2.MaxLength = 1000
                    End If
                    If miPanel(campo).BackColor <> "" Then
                        Dim ArrayColors() As String
                        ArrayColors = Split(miPanel(campo).BackColor, ";")
                        cRed = ArrayColors(0)
                        cGreen = ArrayColors(1)
                        cBlue = ArrayColors(2)
                        Me.InpPanel2.BackColor = Color.FromArgb(cRed, cGreen, cBlue)
                    Else
                        Me.InpPanel2.BackColor = Me.TabPage_Intro.BackColor
                    End If
                    Me.InpLabel2.BackColor = Me.InpPanel2.BackColor
                    If miPanel(campo).Top <> "" Then Me.InpPanel2.Top = miPanel(campo).Top
                    If miPanel(campo).Left <> "" Then Me.InpPanel2.Left = miPanel(campo).Left
                    If miPanel(campo).Width <> "" Then Me.InpPanel2.Width = miPanel(campo).Width
                    If miPanel(campo).Height <> "" Then Me.InpPanel2.Height = miPanel(campo).Height

                    Me.InpPanel2.Visible = True
                End If

                campo = 3
                If miPanel(campo).LabelNombre > "" Then
                    Me.InpLabel3.Text = miPanel(campo).LabelNombre
                    If miPanel(campo).CampoInput = "1" Then
                        Me.InpTextBox3.ReadOnly = False
                        Me.InpTextBox3.TabStop = True
                    Else
                        Me.InpTextBox3.ReadOnly = True
                        Me.InpTextBox3.TabStop = False
                    End If
                    If miPanel(campo).MaximoCaracteres <> "" Then
                        Me.InpTextBox3.MaxLength = miPanel(campo).MaximoCaracteres
                    Else
                        Me.InpTextBox3.MaxLength = 1000
                    End If
                    If miPanel(campo).BackColor <> "" Then
                        Dim ArrayColors() As String
                        ArrayColors = Split(miPanel(campo).BackColor, ";")
                        cRed = ArrayColors(0)
                        cGreen = ArrayColors(1)
                        cBlue = ArrayColors(2)
                        Me.InpPanel3.BackColor = Color.FromArgb(cRed, cGreen, cBlue)
                    Else
                        Me.InpPanel3.BackColor = Me.TabPage_Intro.BackColor
                    End If
                    Me.InpLabel3.BackColor = Me.InpPanel3.BackColor
                    If miPanel(campo).Top <> "" Then Me.InpPanel3.Top = miPanel(campo).Top
                    If miPanel(campo).Left <> "" Then Me.InpPanel3.Left = miPanel(campo).Left
                    If miPanel(campo).Width <> "" Then Me.InpPanel3.Width = miPanel(campo).Width
                    If miPanel(campo).Height <> "" Then Me.InpPanel3.Height = miPanel(campo).Height

                    Me.InpPanel3.Visible = True
                End If

                campo = 4
                If miPanel(campo).LabelNombre > "" Then
                    Me.InpLabel4.Text = miPanel(campo).LabelNombre
                    If miPanel(campo).CampoInput = "1" Then
                        Me.InpTextBox4.ReadOnly = False
                        Me.InpTextBox4.TabStop = True
                    Else
                        Me.InpTextBox4.ReadOnly = True
                        Me.InpTextBox4.TabStop = False
                    End If
                    If miPanel(campo).MaximoCaracteres <> "" Then
                        Me.InpTextBox4.MaxLength = miPanel(campo).MaximoCaracteres
                    Else
                        Me.InpTextBox4.MaxLength = 1000
                    End If
                    If miPanel(campo).BackColor <> "" Then
                        Dim ArrayColors() As String
                        ArrayColors = Split(miPanel(campo).BackColor, ";")
                        cRed = ArrayColors(0)
                        cGreen = ArrayColors(1)
                        cBlue = ArrayColors(2)
                        Me.InpPanel4.BackColor = Color.FromArgb(cRed, cGreen, cBlue)
                    Else
                        Me.InpPanel4.BackColor = Me.TabPage_Intro.BackColor
                    End If
                    Me.InpLabel4.BackColor = Me.InpPanel4.BackColor
                    If miPanel(campo).Top <> "" Then Me.InpPanel4.Top = miPanel(campo).Top
                    If miPanel(campo).Left <> "" Then Me.InpPanel4.Left = miPanel(campo).Left
                    If miPanel(campo).Width <> "" Then Me.InpPanel4.Width = miPanel(campo).Width
                    If miPanel(campo).Height <> "" Then Me.InpPanel4.Height = miPanel(campo).Height

                    Me.InpPanel4.Visible = True
                End If

                campo = 0
                If miPanel(campo).LabelNombre > "" Then
                    Me.InpLabel0.Text = miPanel(campo).LabelNombre
                    ' Both limits must be numeric, since an empty value fails the conversion to
                    ' Decimal and ends the setup with an error.
                    Me.InpNumericUpDown.Maximum = miPanel(campo).ValorMaximo
                    Me.InpNumericUpDown.Minimum = miPanel(campo).ValorMinimo
                    If miPanel(campo).BackColor <> "" Then
                        Dim ArrayColors() As String
                        ArrayColors = Split(miPanel(campo).BackColor, ";")
                        cRed = ArrayColors(0)
                        cGreen = ArrayColors(1)
                        cBlue = ArrayColors(2)
                        Me.InpPanel0.BackColor = Color.FromArgb(cRed, cGreen, cBlue)
                    Else
                        Me.InpPanel0.BackColor = Me.TabPage_Intro.BackColor
                    End If

                    If miPanel(campo).Top <> "" Then Me.InpPanel0.Top = miPanel(campo).Top
                    If miPanel(campo).Left <> "" Then Me.InpPanel0.Left = miPanel(campo).Left
                    If miPanel(campo).Width <> "" Then Me.InpPanel0.Width = miPanel(campo).Width
                    If miPanel(campo).Height <> "" Then Me.InpPanel0.Height = miPanel(campo).Height

                    Me.InpPanel0.Visible = True
                    ' Unlike the text panels, only the exact value "0" locks the quantity panel;
                    ' any other value leaves it usable.
                    If miPanel(campo).CampoInput = "0" Then
                        Me.InpPanel0.Enabled = False
                    End If
                End If
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Error en Lee_Interface " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Searches the grid rows in order for the first whose cell in column NumColumna equals
    ''' TextoBusqueda exactly. It then copies that row's configured columns into the read-only
    ''' panels. Example: panel 1 editable with LookUp 0 and panel 2 read-only with LookUp 1;
    ''' scanning "123" finds the row whose column 0 is "123" and puts its column 1 into InpTextBox2.
    ''' </summary>
    Sub Busca_PLU(ByVal TextoBusqueda As String, ByVal NumColumna As Integer)
        ' An empty search returns at once, leaving the not-found flag and the fields as they were.
        If TextoBusqueda = "" Then Exit Sub
        miNoRegistroNoContinuar = False
        Dim miBuscaPLUEncontrado As Boolean = False
        Try
            For I As Integer = 0 To miLookUp_RowsCount - 1
                If Me.miGridLookUp.Item(I, NumColumna).ToString = TextoBusqueda Then

                    ' Editable panels are skipped, so the typed search value is never overwritten.
                    If miPanel(1).CampoInput <> "1" AndAlso miPanel(1).LookUp <> "" Then
                        Me.InpTextBox1.Text = Me.miGridLookUp.Item(I, miPanel(1).LookUp).ToString
                    End If
                    If miPanel(2).CampoInput <> "1" AndAlso miPanel(2).LookUp <> "" Then
                        Me.InpTextBox2.Text = Me.miGridLookUp.Item(I, miPanel(2).LookUp).ToString
                    End If
                    If miPanel(3).CampoInput <> "1" AndAlso miPanel(3).LookUp <> "" Then
                        Me.InpTextBox3.Text = Me.miGridLookUp.Item(I, miPanel(3).LookUp).ToString
                    End If
                    If miPanel(4).CampoInput <> "1" AndAlso miPanel(4).LookUp <> "" Then
                        Me.InpTextBox4.Text = Me.miGridLookUp.Item(I, miPanel(4).LookUp).ToString
                    End If


                    miBuscaPLUEncontrado = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' For error number 5, the tab switch returns focus to InpTextBox1 and the method
            ' leaves before the not-found handling; other errors fall through to it.
            If Err.Number = 5 Then
                TabControl1.SelectedIndex = 1
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
        End Try

        ' The not-found message only appears when lookup.ini sets it to "1"; it then clears all
        ' four fields and raises the flag that sends focus back from the quantity box.
        If miLookUp.MensajeDeErrorCuandoNoExisteID = "1" And miBuscaPLUEncontrado = False Then
            MessageBox.Show("REGISTRO NO ENCONTRADO", "ATENCIÓN", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.InpTextBox1.Text = ""
            Me.InpTextBox2.Text = ""
            Me.InpTextBox3.Text = ""
            Me.InpTextBox4.Text = ""
            miNoRegistroNoContinuar = True
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Enter moves to the next tab-stop control and wraps at the end. Leaving a text box this way
    ''' raises its Validated event, which runs the lookup. Read-only panels have TabStop off, so
    ''' they are skipped.
    ''' </summary>
    Private Sub InpTextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles InpTextBox1.KeyUp, InpTextBox2.KeyUp, InpTextBox3.KeyUp, InpTextBox4.KeyUp, inpTextNumeric.KeyUp
        If e.KeyData = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    Private Sub InpTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpTextBox1.TextChanged
        ' The font shrinks as text grows: up to 15 characters use 16 pt, 16 to 20 use 12 pt, more
        ' use 9 pt. For example, an 18-character code shows at 12 pt; checking the current size
        ' avoids building a new font on every keystroke.
        Select Case Me.InpTextBox1.TextLength
            Case 0 To 15
                If Me.InpTextBox1.Font.Size <> 16 Then
                    Me.InpTextBox1.Font = New Font(InpTextBox1.Font.Name, 16, InpTextBox1.Font.Style)
                End If
            Case 16 To 20
                If Me.InpTextBox1.Font.Size <> 12 Then
                    Me.InpTextBox1.Font = New Font(InpTextBox1.Font.Name, 12, InpTextBox1.Font.Style)
                End If
            Case Else
                If Me.InpTextBox1.Font.Size <> 9 Then
                    Me.InpTextBox1.Font = New Font(InpTextBox1.Font.Name, 9, InpTextBox1.Font.Style)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' A lookup runs only from an editable panel with a lookup column, using that column as the
    ''' search column; the handlers for panels 2 to 4 below do the same.
    ''' </summary>
    Private Sub InpTextBox1_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpTextBox1.Validated
        Dim miCampo As Integer = 1
        If miPanel(miCampo).CampoInput = "1" Then
            If miPanel(miCampo).LookUp > "" Then
                Busca_PLU(Me.InpTextBox1.Text, miPanel(miCampo).LookUp)
            End If
        End If

    End Sub

    Private Sub InpTextBox2_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpTextBox2.Validated
        Dim miCampo As Integer = 2
        If miPanel(miCampo).CampoInput = "1" Then
            If miPanel(miCampo).LookUp > "" Then
                Busca_PLU(Me.InpTextBox2.Text, miPanel(miCampo).LookUp)
            End If
        End If
    End Sub

    Private Sub InpTextBox3_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpTextBox3.Validated
        Dim miCampo As Integer = 3
        If miPanel(miCampo).CampoInput = "1" Then
            If miPanel(miCampo).LookUp > "" Then
                Busca_PLU(Me.InpTextBox3.Text, miPanel(miCampo).LookUp)
            End If
        End If
    End Sub

    Private Sub InpTextBox4_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpTextBox4.Validated
        Dim miCampo As Integer = 4
        If miPanel(miCampo).CampoInput = "1" Then
            If miPanel(miCampo).LookUp > "" Then
                Busca_PLU(Me.InpTextBox4.Text, miPanel(miCampo).LookUp)
            End If
        End If
    End Sub

    Private Sub InpButCancelarRegistro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpButCancelarRegistro.Click
        CancelaRegistro()
    End Sub
    ''' <summary>
    ''' Resets the form for the next record: clears the text fields, sets the quantity to 1 and
    ''' returns focus to the first field.
    ''' </summary>
    Private Sub CancelaRegistro()
        Me.InpTextBox1.Text = ""
        Me.InpTextBox2.Text = ""
        Me.InpTextBox3.Text = ""
        Me.InpTextBox4.Text = ""
        ' The spinner's ValueChanged handler copies this value into inpTextNumeric.
        Me.InpNumericUpDown.Value = 1

        Me.InpTextBox1.Focus()
    End Sub

    Private Sub AcercaDeNormal_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDeNormal.DoubleClick, PictureBox1.DoubleClick
        ' Double-clicking the about area or logo toggles the test panel.
        AcercaDeTest.Visible = Not (AcercaDeTest.Visible)
    End Sub

    ''' <summary>
    ''' The three test buttons each hand the work to a new TestCode instance.
    ''' </summary>
    Private Sub TestButInterface_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestButInterface.Click
        Dim miTest As New TestCode
        miTest.Crea_INTERFACE()
    End Sub

    Private Sub TestButLookUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestButLookUp.Click
        Dim miTest As New TestCode
        miTest.Crea_LOOKUP()
    End Sub

    Private Sub TestButPLUS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestButPLUS.Click
        Dim miTest As New TestCode
        miTest.Crea_PLUS()
    End Sub

    ''' <summary>
    ''' Writes every line of the output list to the export file. When the file already exists the
    ''' user chooses between appending and overwriting. On success LastScan.log is deleted, because
    ''' its lines are now exported. The output list itself is not cleared.
    ''' </summary>
    Private Sub ExpButComenzarExportacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpButComenzarExportacion.Click
        Try
            Dim sw As System.IO.StreamWriter
            Dim miAppendFichero As Boolean = True
            Dim FicheroLastScan As String
            If System.IO.File.Exists(miExport.Fichero) Then
                If MessageBox.Show("El fichero ya existe, ¿Quiere añadir los datos actuales?", "Exportación", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = MsgBoxResult.No Then
                    miAppendFichero = False
                End If
            End If
            ' The second argument selects appending (True) or replacing the file (False).
            sw = New System.IO.StreamWriter(miExport.Fichero, miAppendFichero)

            For I As Integer = 0 To OutListBox.Items.Count - 1
                sw.WriteLine(OutListBox.Items(I).ToString)
            Next
            sw.Close()
            FicheroLastScan = MiPathPrograma & "\LastScan.log"
            ' If the write fails, the exception skips this deletion, so the recovery log is kept.
            System.IO.File.Delete(FicheroLastScan)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Exportación")
        End Try


    End Sub

    ''' <summary>
    ''' Rereads both INI files and rebuilds the grid, in the same order as Load, without restarting.
    ''' </summary>
    Private Sub TextButREFRESCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextButREFRESCAR.Click
        Lee_Interface()
        Lee_LookUp()
        De_LookUp_a_Grid()
    End Sub

    Private Sub InpNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpNumericUpDown.ValueChanged
        ' Keeps the visible quantity text in step with the spinner.
        Me.inpTextNumeric.Text = Me.InpNumericUpDown.Value.ToString
    End Sub

    Private Sub inpTextNumeric_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inpTextNumeric.GotFocus
        ' After a failed lookup, focus is sent back to the first field so no quantity is entered
        ' for a missing record; otherwise the text is selected so typing replaces it.
        If miNoRegistroNoContinuar = True Then
            Me.InpTextBox1.Focus()
        Else
            Me.inpTextNumeric.SelectAll()
        End If
    End Sub

    Private Sub inpTextNumeric_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inpTextNumeric.TextChanged
        Try
            ' Text that is not a number, or is outside the spinner's range, fails here; the Catch
            ' puts back the current value. Assigning an unchanged value does not raise
            ' ValueChanged, so the two handlers do not loop.
            Me.InpNumericUpDown.Value = CDec(Me.inpTextNumeric.Text)
        Catch ex As Exception
            Try
                Me.inpTextNumeric.Text = Me.InpNumericUpDown.Value.ToString
                Me.inpTextNumeric.SelectAll()
            Catch ex2 As Exception
            End Try
        End Try
    End Sub

    Private Sub OutListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutListBox.SelectedIndexChanged
        ' Deleting is possible only while a line is selected.
        If OutListBox.SelectedIndex >= 0 Then
            OutButBorrarList.Enabled = True
        Else
            OutButBorrarList.Enabled = False
        End If

    End Sub

    Private Sub OutButBorrarList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButBorrarList.Click
        Try
            ' After removing the selected line, LastScan.log is rewritten from the whole list
            ' (append False), so the recovery log matches what is shown.
            OutListBox.Items.Remove(OutListBox.SelectedItem)
            Dim FicheroLastScan As String = MiPathPrograma & "\LastScan.log"
            Dim sw As System.IO.StreamWriter
            sw = New System.IO.StreamWriter(FicheroLastScan, False)
            For I As Integer = 0 To OutListBox.Items.Count - 1
                sw.WriteLine(OutListBox.Items(I).ToString)
            Next
            sw.Close()
            OutUltReg_label3.Text = "Total Registros: " & OutListBox.Items.Count
        Catch ex As Exception
            MsgBox("Error en OutButBorrarList " & ex.Message)
        End Try

    End Sub

    Private Sub LinkLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click
        ' Opens the link label's text in an external browser process.
        System.Diagnostics.Process.Start("iexplore.exe", LinkLabel1.Text)
    End Sub

    Private Sub LinkLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel2.Click
        System.Diagnostics.Process.Start("iexplore.exe", LinkLabel2.Text)
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Each tab gives focus to its main control; the tab flips in Load and Busca_PLU rely on
        ' case 0 to focus InpTextBox1.
        Select Case TabControl1.SelectedIndex
            Case 0 'Interface
                InpTextBox1.Focus()
                Exit Sub
            Case 1 'Grid de registros
                miGridLookUp.Focus()
                Exit Sub
            Case 2 'Listado de Output
                OutListBox.Focus()
                Exit Sub
            Case 3 'Exportación
                ExpTextBoxFile.Focus()
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' If LastScan.log exists, the user chooses whether to restore it. Yes loads each line into the
    ''' output list and updates the last-record and total labels. No deletes the file. Restored
    ''' lines stay in the log, so new records append after them.
    ''' </summary>
    Sub LastScan_Leer()
        Dim lastScanFichero As String = ""
        Try
            lastScanFichero = MiPathPrograma & "\LastScan.log"
            If System.IO.File.Exists(lastScanFichero) Then
                If MessageBox.Show("Existen datos leidos desde la última vez que se entro al programa." & ControlChars.CrLf & ControlChars.CrLf & "¿Quiere añadir estos datos a la captura actual?" & ControlChars.CrLf & ControlChars.CrLf, "HiperScan", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = MsgBoxResult.Yes Then
                    Dim sr As StreamReader = New StreamReader(lastScanFichero)
                    Dim readLine As String = ""
                    Do While Not sr.EndOfStream
                        readLine = sr.ReadLine
                        OutListBox.Items.Add(readLine)
                        OutUltReg_label2.Text = readLine

                        OutUltReg_label3.Text = "Total Registros: " & OutListBox.Items.Count
                    Loop
                    sr.Close()
                Else
                    System.IO.File.Delete(lastScanFichero)
                End If
            End If
        Catch ex As Exception
            MsgBox("Error en LastScan_Leer " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens, appends one line and closes each time, so every confirmed record is on disk at once.
    ''' </summary>
    Sub LastScan_Grabar(ByVal LineaActual As String)
        Dim sw As System.IO.StreamWriter
        Try
            Dim FicheroLastScan As String = MiPathPrograma & "\LastScan.log"
            sw = New System.IO.StreamWriter(FicheroLastScan, True)
            sw.WriteLine(LineaActual)
            sw.Close()
        Catch ex As Exception
            MsgBox("Error en LastScan_Grabar " & ex.Message)
        End Try
    End Sub

#Region "Grabar Registro"
    ''' <summary>
    ''' Builds the output line from the panels marked for saving, in order 1 to 4 and then the
    ''' quantity. Example with panels 1, 2 and 0 marked, separator ";", texts "123" and "Pan", and
    ''' quantity 3: the line is "123;Pan;3".
    ''' </summary>
    Sub GrabarRegistro()
        ' Nothing until a marked panel is added, so an empty text box still adds its field.
        Dim miLinea As String = Nothing
        If miPanel(1).GrabarEnFicheroDeSalida = "1" Then
            miLinea = miLinea & Me.InpTextBox1.Text
        End If
        If miPanel(2).GrabarEnFicheroDeSalida = "1" Then
            ' A separator is added once an earlier panel is marked, even if its text box is empty.
            If miLinea IsNot Nothing Then miLinea = miLinea & miExport.SeparadorCampos
            miLinea = miLinea & Me.InpTextBox2.Text
        End If
        If miPanel(3).GrabarEnFicheroDeSalida = "1" Then
            If miLinea IsNot Nothing Then miLinea = miLinea & miExport.SeparadorCampos
            miLinea = miLinea & Me.InpTextBox3.Text
        End If
        If miPanel(4).GrabarEnFicheroDeSalida = "1" Then
            If miLinea IsNot Nothing Then miLinea = miLinea & miExport.SeparadorCampos
            miLinea = miLinea & Me.InpTextBox4.Text
        End If
        ' If no text panel is marked, or the marked fields hold nothing but separators, no record
        ' is stored and the form is just cleared.
        If Replace(miLinea, miExport.SeparadorCampos, "") = "" Then CancelaRegistro() : Exit Sub

        ' The quantity is always added last, after the text fields.
        If miPanel(0).GrabarEnFicheroDeSalida = "1" Then
            If miLinea > "" Then miLinea = miLinea & miExport.SeparadorCampos
            miLinea = miLinea & Me.InpNumericUpDown.Value.ToString
        End If

        ' Order of steps: show the line, update the labels, append it to the recovery log, then
        ' clear the form for the next scan.
        Me.OutListBox.Items.Add(miLinea)
        OutUltReg_label2.Text = miLinea
        OutUltReg_label3.Text = "Total Registros: " & OutListBox.Items.Count
        LastScan_Grabar(miLinea)
        CancelaRegistro()
    End Sub



    ''' <summary>
    ''' With OKAuto set to "1", reaching the confirm button (for example by Enter from the last
    ''' field) starts the timer, which saves the record after the configured interval.
    ''' </summary>
    Private Sub InpButConfirmarRegistro_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpButConfirmarRegistro.GotFocus
        If miGeneral.OKAuto = "1" Then
            TimerConfirmacionAutomatica.Enabled = True
        Else
            TimerConfirmacionAutomatica.Enabled = False
        End If
    End Sub

    Private Sub InpButConfirmarRegistro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpButConfirmarRegistro.Click
        ' Every save path stops the timer first, so a record is not saved a second time by a
        ' pending tick.
        TimerConfirmacionAutomatica.Enabled = False
        GrabarRegistro()
    End Sub


    Private Sub InpButConfirmarRegistro_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpButConfirmarRegistro.LostFocus
        ' Moving focus off the button cancels a pending automatic save.
        TimerConfirmacionAutomatica.Enabled = False
    End Sub

    Private Sub TimerConfirmacionAutomatica_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerConfirmacionAutomatica.Tick
        ' A single tick saves once; the timer is only started again when the button next gains
        ' focus.
        TimerConfirmacionAutomatica.Enabled = False
        GrabarRegistro()
    End Sub

    Private Sub TextButSAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextButSAT.Click
        ' Shows the form frmST as a modal dialog.
        frmST.ShowDialog()
    End Sub

    Private Sub InpButConfirmarRegistro_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles InpButConfirmarRegistro.KeyUp
        ' Enter released on the confirm button saves the record the same way as a click.
        If e.KeyData = Keys.Enter Then
            TimerConfirmacionAutomatica.Enabled = False
            GrabarRegistro()
        End If
    End Sub

#End Region

    Private Sub Button_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Exit.Click
        ' Closing the form does not export or delete LastScan.log, so unexported lines are offered
        ' again on the next start.
        Me.Close()
    End Sub
End Class
