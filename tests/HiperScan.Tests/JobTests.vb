''' <summary>One test a job of ../shared/JOBS.md, through frmMain as the program joins it.</summary>
Public Class JobTests
    Inherits ProgramTest

    ''' <summary>Tab "?" with the test buttons shown, as a double-click on the about panel does.</summary>
    Private Shared Sub ShowTestButtons(f As frmMain)
        ' Tab 4 is the "?" tab, and Raise calls the private handler directly, as a double-click
        ' would.
        f.TabControl1.SelectedIndex = 4
        Raise(f, "AcercaDeNormal_DoubleClick", f.AcercaDeNormal)
    End Sub

    ''' <summary>A code typed in the first panel and left, which runs its lookup.</summary>
    Private Shared Sub TypeCode(f As frmMain, code As String)
        f.InpTextBox1.Text = code
        ' Setting Text does not validate, because that needs the focus to leave the box, so the
        ' Validated handler that runs the lookup is called directly.
        Raise(f, "InpTextBox1_Validated", f.InpTextBox1)
    End Sub

    Private Shared Sub Confirm(f As frmMain, code As String)
        ' Confirm selects the entry tab first, so the code is typed and confirmed where the entry
        ' panels are shown.
        f.TabControl1.SelectedIndex = 0
        TypeCode(f, code)
        f.InpButConfirmarRegistro.PerformClick()
    End Sub

    <Fact>
    Sub Start_ShowsThePanelsThatInterfaceIniNames()
        ' This interface.ini has only Campo 1, with an indented comment, so every other panel must
        ' stay hidden.
        File.WriteAllText(AppPath("interface.ini"), "[Campo 1]" & vbCrLf & "  ; código leído" & vbCrLf & "Label Nombre=Código" & vbCrLf & "Campo input=1")
        Dim f As frmMain = Open()
        Assert.Equal("HiperScan " & GetType(frmMain).Assembly.GetName().Version.ToString(), f.Text)
        ' The form has six tab pages, indexed 0 to 5, and the tests below use indices 0, 2, 3, 4
        ' and 5.
        Assert.Equal(6, f.TabControl1.TabPages.Count)
        Assert.True(f.inpPanel1.Visible)
        Assert.Equal("Código", f.InpLabel1.Text)
        Assert.False(f.InpTextBox1.ReadOnly)
        Assert.False(f.InpPanel2.Visible)
        Assert.False(f.InpPanel0.Visible)
        ' The program's start makes frmMain its main form.
        Dim app As New Global.HiperScan.My.MyApplication()
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' OnCreateMainForm and MainForm are protected members of the application base class, so
        ' reflection reaches them. Adding the form to Forms lets Dispose close it.
        app.GetType().GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Forms.Add(Assert.IsType(Of frmMain)(app.GetType().GetProperty("MainForm", flags).GetValue(app)))
    End Sub

    <Fact>
    Sub SampleFiles_AreMadeFromTheAboutTab()
        Dim f As frmMain = Open()
        ShowTestButtons(f)
        ' The about tab's three buttons write the same sample files that SampleFiles writes.
        f.TestButInterface.PerformClick()
        f.TestButLookUp.PerformClick()
        f.TestButPLUS.PerformClick()
        Dim ini As New INIFileHandler(AppPath("interface.ini"))
        Assert.Equal("Código de Barras", ini("Campo 1")("Label Nombre"))
        Dim lookup As New INIFileHandler(AppPath("lookup.ini"))
        ' lookup.ini names the product file that Crear PLUS.TXT wrote.
        Dim products() As String = File.ReadAllLines(lookup("General")("Fichero"))
        ' The sample product file has nine lines, and index 2 holds product 1003.
        Assert.Equal(9, products.Length)
        Assert.Equal("1003;Desc 3;Otro Campo 3;93.9;13", products(2))
    End Sub

    <Fact>
    Sub Refresh_RereadsTheSettingsAndRebuildsPanelsAndGrid()
        Dim f As frmMain = Open()
        ' No settings files exist yet, so panel 1 is hidden until the refresh.
        Assert.False(f.inpPanel1.Visible)
        SampleFiles()
        ShowTestButtons(f)
        f.TextButREFRESCAR.PerformClick()
        ' Visible reads false while a control's tab page is not shown, so tab 0 is selected before
        ' the panels are checked.
        f.TabControl1.SelectedIndex = 0
        Assert.Equal({"Código de Barras", "Descripción", "P.V.P.", "STOCK", "Inventario"},
                     {f.InpLabel1.Text, f.InpLabel2.Text, f.InpLabel3.Text, f.InpLabel4.Text, f.InpLabel0.Text})
        Assert.True(f.inpPanel1.Visible AndAlso f.InpPanel2.Visible AndAlso f.InpPanel3.Visible AndAlso f.InpPanel4.Visible AndAlso f.InpPanel0.Visible)
        Assert.Equal(9, CType(f.miGridLookUp.DataSource, DataTable).Rows.Count)
        ' The product file is closed again once the grid is built.
        File.Open(AppPath("PLUS.TXT"), FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
    End Sub

    <Fact>
    Sub LookUp_FillsTheReadOnlyPanelsFromTheGrid()
        SampleFiles()
        Dim f As frmMain = Open()
        TypeCode(f, "1003")
        ' The file's third field, "Otro Campo 3", is not among the grid's columns, so box 3 gets
        ' the price and box 4 the stock.
        Assert.Equal({"1003", "Desc 3", "93.9", "13"}, {f.InpTextBox1.Text, f.InpTextBox2.Text, f.InpTextBox3.Text, f.InpTextBox4.Text})
    End Sub

    <Fact>
    Sub LookUp_MissWarnsClearsTheBoxesAndBlocksTheQuantity()
        SampleFiles()
        Dim f As frmMain = Open()
        f.InpTextBox2.Text = "old"
        ' This is set again just before the miss, so that Answered holds only the warning from
        ' this lookup.
        AnswerModals(DialogResult.OK)
        TypeCode(f, "555")
        Assert.Equal("ATENCIÓN", Answered.Text)
        Assert.Equal("", f.InpTextBox1.Text & f.InpTextBox2.Text)
        ' After a miss, the focus is sent back to the code box, so focusing the quantity does not
        ' stick.
        f.inpTextNumeric.Focus()
        Assert.Same(f.InpTextBox1, f.ActiveControl)
    End Sub

    <Fact>
    Sub Quantity_MovesWithTheButtonsAndTypedText()
        SampleFiles()
        Dim f As frmMain = Open()
        f.InpButMas.PerformClick()
        f.InpButMas.PerformClick()
        f.InpButMenos.PerformClick()
        ' Starting from 1, two clicks up and one down give 2, and the text box follows the value.
        Assert.Equal(2D, f.InpNumericUpDown.Value)
        Assert.Equal("2", f.inpTextNumeric.Text)
        f.inpTextNumeric.Text = "40"
        Assert.Equal(40D, f.InpNumericUpDown.Value)
        f.inpTextNumeric.Text = "4x"
        ' Text that is not a whole number is put back to the last value, and the quantity stays at
        ' 40.
        Assert.Equal("40", f.inpTextNumeric.Text)
        Assert.Equal(40D, f.InpNumericUpDown.Value)
    End Sub

    <Fact>
    Sub Confirm_SavesTheMarkedFieldsToTheListAndLastScanLog()
        SampleFiles()
        Dim f As frmMain = Open()
        f.inpTextNumeric.Text = "3"
        Confirm(f, "1003")
        ' Only fields 1, 3 and 4 are marked, so the description is left out and the typed quantity
        ' 3 comes last.
        Assert.Equal({"1003;93.9;13;3"}, f.OutListBox.Items.Cast(Of String)())
        Assert.Equal({"1003;93.9;13;3"}, File.ReadAllLines(AppPath("LastScan.log")))
        Assert.Equal("Total Registros: 1", f.OutUltReg_label3.Text)
        Assert.Equal("", f.InpTextBox1.Text & f.InpTextBox2.Text)
        ' After a save, the boxes are cleared and the quantity goes back to 1.
        Assert.Equal(1D, f.InpNumericUpDown.Value)
    End Sub

    <Fact>
    Sub Confirm_EnterOnTheButtonAndTheAutoTimerSaveToo()
        SampleFiles()
        SetLine("interface.ini", "OK Auto=0", "OK Auto=1")
        SetLine("interface.ini", "OK Intervalo=2000", "OK Intervalo=100")
        Dim f As frmMain = Open()
        f.InpTextBox1.Text = "1001"
        ' No lookup ran, because Validated was never raised, so the record has empty price and
        ' stock fields.
        Raise(f, "InpButConfirmarRegistro_KeyUp", f.InpButConfirmarRegistro, New KeyEventArgs(Keys.Enter))
        Assert.Equal(1, f.OutListBox.Items.Count)
        f.InpTextBox1.Text = "1002"
        Raise(f, "InpButConfirmarRegistro_GotFocus", f.InpButConfirmarRegistro)
        ' Taking the focus starts the automatic timer with the interval from interface.ini.
        Assert.Equal(100, f.TimerConfirmacionAutomatica.Interval)
        Dim until As Date = Now.AddSeconds(5)
        ' Messages are pumped until the timer's save shows up or five seconds pass.
        Do While f.OutListBox.Items.Count < 2 AndAlso Now < until
            Application.DoEvents()
        Loop
        Assert.Equal("1002;;;1", f.OutListBox.Items(1))
        ' The timer stops after its one save.
        Assert.False(f.TimerConfirmacionAutomatica.Enabled)
    End Sub

    <Fact>
    Sub Cancel_ClearsTheBoxesAndResetsTheQuantity()
        SampleFiles()
        Dim f As frmMain = Open()
        TypeCode(f, "1003")
        f.inpTextNumeric.Text = "7"
        f.InpButCancelarRegistro.PerformClick()
        Assert.Equal("", f.InpTextBox1.Text & f.InpTextBox2.Text & f.InpTextBox3.Text & f.InpTextBox4.Text)
        Assert.Equal(1D, f.InpNumericUpDown.Value)
        ' Cancel saves nothing.
        Assert.Equal(0, f.OutListBox.Items.Count)
    End Sub

    <Fact>
    Sub Browse_TheGridHasTheColumnsOfLookupIniAndARowAProduct()
        SampleFiles()
        Dim f As frmMain = Open()
        Dim table As DataTable = CType(f.miGridLookUp.DataSource, DataTable)
        Assert.Equal({"Código", "Descripción", "P.V.P.", "Stock"}, table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
        Assert.Equal(9, table.Rows.Count)
        Assert.Equal({"1009", "Desc 9", "99.9", "19"}, table.Rows(8).ItemArray)
        ' The column width comes from the grid's first table style.
        Assert.Equal(110, f.miGridLookUp.TableStyles(0).GridColumnStyles("Descripción").Width)
    End Sub

    <Fact>
    Sub Delete_RemovesTheSelectedRecordAndRewritesLastScanLog()
        SampleFiles()
        Dim f As frmMain = Open()
        Confirm(f, "1001")
        Confirm(f, "1002")
        f.TabControl1.SelectedIndex = 2
        ' Tab 2 holds the record list, and index 0 selects the first record, 1001.
        f.OutListBox.SelectedIndex = 0
        f.OutButBorrarList.PerformClick()
        Assert.Equal({"1002;92.9;12;1"}, f.OutListBox.Items.Cast(Of String)())
        ' LastScan.log is rewritten from the records that are left.
        Assert.Equal({"1002;92.9;12;1"}, File.ReadAllLines(AppPath("LastScan.log")))
        Assert.Equal("Total Registros: 1", f.OutUltReg_label3.Text)
    End Sub

    <Fact>
    Sub Export_WritesEveryRecordToTheTypedFileAndRemovesLastScanLog()
        SampleFiles()
        Dim f As frmMain = Open()
        Confirm(f, "1001")
        Confirm(f, "1002")
        ' The target sits outside the program's folder and is deleted first, so no append question
        ' is asked.
        Dim target As String = Path.Combine(Path.GetTempPath(), "HiperScanExport.txt")
        File.Delete(target)
        f.TabControl1.SelectedIndex = 3
        f.ExpTextBoxFile.Text = target
        f.ExpButComenzarExportacion.PerformClick()
        Assert.Equal({"1001;91.9;11;1", "1002;92.9;12;1"}, File.ReadAllLines(target))
        ' A finished export removes LastScan.log.
        Assert.False(File.Exists(AppPath("LastScan.log")))
        File.Delete(target)
    End Sub

    <Fact>
    Sub Recover_YesAddsTheLinesOfLastScanLog()
        File.WriteAllText(AppPath("LastScan.log"), "1;a;2" & vbCrLf & "3;b;4" & vbCrLf)
        AnswerModals(DialogResult.Yes)
        Dim f As frmMain = Open()
        Assert.Equal("HiperScan", Answered.Text)
        Assert.Equal({"1;a;2", "3;b;4"}, f.OutListBox.Items.Cast(Of String)())
        Assert.Equal("Total Registros: 2", f.OutUltReg_label3.Text)
        ' After Yes the log is kept, whereas after No it is deleted.
        Assert.True(File.Exists(AppPath("LastScan.log")))
    End Sub

    <Fact>
    Sub About_ShowsVersionAndSystemAndTheLinksOpenTheBrowser()
        Dim f As frmMain = Open()
        ' The about label adds "RC" directly after the version number.
        Assert.Equal("Versión " & GetType(frmMain).Assembly.GetName().Version.ToString() & "RC", f.Label2.Text)
        Assert.Equal(Environment.OSVersion.ToString(), f.lblSO.Text)
        Assert.Contains("Todos los derechos reservados.", f.lblCopyRight.Text)
        ' A browser of the test's own on PATH, which notes the address it is asked to open.
        Dim bin As String = Path.Combine(Path.GetTempPath(), "HiperScanBrowser")
        Directory.CreateDirectory(bin)
        Dim opened As String = Path.Combine(bin, "opened")
        File.Delete(opened)
        ' The script prints its arguments into the file "opened", and because it starts with
        ' "#!/bin/sh" it needs a system that can run shell scripts.
        File.WriteAllText(Path.Combine(bin, "iexplore.exe"), "#!/bin/sh" & vbLf & "echo ""$@"" > " & opened & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "iexplore.exe")).WaitForExit()
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        ' Putting the folder first on PATH makes this iexplore.exe the one that is found.
        Environment.SetEnvironmentVariable("PATH", bin & Path.PathSeparator & oldPath)
        Try
            Raise(f, "LinkLabel2_Click", f.LinkLabel2)
            Dim until As Date = Now.AddSeconds(5)
            ' Waits up to five seconds for the script to write something, since the process runs
            ' on its own.
            Do Until File.Exists(opened) AndAlso File.ReadAllText(opened).Length > 0 OrElse Now > until
                Threading.Thread.Sleep(50)
            Loop
            ' Trim removes the line break that echo adds.
            Assert.Equal(f.LinkLabel2.Text, File.ReadAllText(opened).Trim())
        Finally
            ' PATH is restored and the folder is removed even when an assertion fails.
            Environment.SetEnvironmentVariable("PATH", oldPath)
            Directory.Delete(bin, True)
        End Try
    End Sub

    <Fact>
    Sub TechnicalTest_ShowsKeyCodesSystemAndSize()
        Dim f As frmMain = Open()
        ShowTestButtons(f)
        AnswerModals(DialogResult.Cancel)
        f.TextButSAT.PerformClick()
        ' A form shown with ShowDialog is hidden, not disposed, when closed, so its labels can
        ' still be read and its handlers run.
        Dim st As frmST = Assert.IsType(Of frmST)(Answered)
        Assert.Equal(Environment.OSVersion.ToString(), st.STlblOS.Text)
        Assert.Equal(".NET " & Environment.Version.ToString(), st.STlblVER.Text)
        Assert.StartsWith("Pantalla: ", st.STlblPANT.Text)
        Raise(st, "STtextKey_KeyDown", st.STtextKey, New KeyEventArgs(Keys.Left))
        Raise(st, "STtextKey_KeyPress", st.STtextKey, New KeyPressEventArgs("a"c))
        ' Keys.Left is key code 37 and "a" is character code 97.
        Assert.Equal({"37", "97"}, {st.STlabelKeyDn.Text, st.STlabelKeyPres.Text})
    End Sub

    <Fact>
    Sub Exit_ClosesTheProgram()
        Dim f As frmMain = Open()
        ' Tab 5 holds the exit button, and closing the form disposes it.
        f.TabControl1.SelectedIndex = 5
        f.Button_Exit.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub
End Class
