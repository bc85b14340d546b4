''' <summary>The rules and branches of frmMain that the jobs rest on, with the sample files beside it.</summary>
Public Class FormRulesTests
    Inherits ProgramTest

    ''' <summary>
    ''' The base constructor runs first, so any earlier files are already deleted and modals are set
    ''' to be answered OK before the three sample files are written here.
    ''' </summary>
    Public Sub New()
        SampleFiles()
    End Sub

    ''' <summary>
    ''' Copies the first four strings into the four input boxes in order, so a call with fewer than
    ''' four throws IndexOutOfRangeException.
    ''' </summary>
    Private Shared Sub Fill(f As frmMain, ParamArray texts() As String)
        f.InpTextBox1.Text = texts(0)
        f.InpTextBox2.Text = texts(1)
        f.InpTextBox3.Text = texts(2)
        f.InpTextBox4.Text = texts(3)
    End Sub

    <Fact>
    Sub Start_ConfiguresPanelsFromTheirSettings()
        ' SetLine asserts that the old text is present, and Replace changes every section that
        ' carries this color; only panel 1 is checked afterwards.
        SetLine("interface.ini", "BackColor=255;212;212", "BackColor=1;2;3")
        ' Matching the label line together with the line after it changes only the input flag of
        ' the Inventario section, which is panel 0.
        SetLine("interface.ini", "Label Nombre=Inventario" & vbCrLf & "Campo input=1", "Label Nombre=Inventario" & vbCrLf & "Campo input=0")
        Dim f As frmMain = Open()
        Assert.Equal(Drawing.Color.FromArgb(1, 2, 3), f.inpPanel1.BackColor)
        ' The 50 and the read-only second box come from the unchanged sample settings.
        Assert.Equal(50, f.InpTextBox1.MaxLength)
        Assert.True(f.InpTextBox2.ReadOnly)
        Assert.False(f.InpPanel0.Enabled)
    End Sub

    <Fact>
    Sub GrabarRegistro_JoinsTheMarkedFieldsWithTheSeparatorAndTheQuantityLast()
        ' The separator changes from ";" to "|", so each joined record below shows it.
        SetLine("interface.ini", "Separador de campos=;", "Separador de campos=|")
        Dim f As frmMain = Open()
        Fill(f, "A", "B", "C", "D")
        f.InpNumericUpDown.Value = 5
        ' "A|C|D|5" shows that box 2 is not marked for output, and that the quantity comes last.
        f.GrabarRegistro()
        Fill(f, "", "B", "C", "")
        ' "|C||1" shows that empty marked fields still keep their places, and that the quantity
        ' went back to 1 after the first save.
        f.GrabarRegistro()
        Assert.Equal({"A|C|D|5", "|C||1"}, f.OutListBox.Items.Cast(Of String)())
    End Sub

    <Fact>
    Sub GrabarRegistro_WithNoTextFieldSavesNothing()
        ' Turns off the output flag for fields 1, 3 and 4, which leaves no text field marked,
        ' since field 2 is already unmarked.
        For Each campo As String In {"1", "3", "4"}
            Dim ini As String = File.ReadAllText(AppPath("interface.ini"))
            ' Searching from the section header finds that section's flag rather than an earlier
            ' one; a missing header gives -1 as the start index, and IndexOf throws.
            Dim at As Integer = ini.IndexOf("Grabar en fichero de salida=1", ini.IndexOf("[Campo " & campo & "]"))
            ' Remove cuts the old flag up to, but not including, the line break, and Insert puts
            ' the off flag in its place.
            File.WriteAllText(AppPath("interface.ini"), ini.Remove(at, ini.IndexOf(vbCrLf, at) - at).Insert(at, "Grabar en fichero de salida=0"))
        Next
        Dim f As frmMain = Open()
        Fill(f, "A", "B", "C", "D")
        f.GrabarRegistro()
        Assert.Equal(0, f.OutListBox.Items.Count)
        ' The boxes are still cleared, even though nothing is written.
        Assert.Equal("", f.InpTextBox1.Text)
        Assert.False(File.Exists(AppPath("LastScan.log")))
    End Sub

    <Fact>
    Sub BuscaPLU_AMatchLeavesThePanelsThatAreInputFields()
        ' Making Descripción an input field means a match must keep the typed "mine" in box 2.
        SetLine("interface.ini", "Label Nombre=Descripción" & vbCrLf & "Campo input=0", "Label Nombre=Descripción" & vbCrLf & "Campo input=1")
        Dim f As frmMain = Open()
        Fill(f, "1004", "mine", "", "")
        f.Busca_PLU("1004", 0)
        ' Boxes 3 and 4 take product 1004's price and stock, while the two input boxes keep what
        ' was typed.
        Assert.Equal({"1004", "mine", "94.9", "14"}, {f.InpTextBox1.Text, f.InpTextBox2.Text, f.InpTextBox3.Text, f.InpTextBox4.Text})
    End Sub

    <Fact>
    Sub BuscaPLU_AMissWithoutTheMessageFlagKeepsTheBoxes()
        SetLine("lookup.ini", "Mensaje de error cuando no existe ID=1", "Mensaje de error cuando no existe ID=0")
        Dim f As frmMain = Open()
        Fill(f, "555", "x", "y", "z")
        f.Busca_PLU("555", 0)
        Assert.Equal({"555", "x", "y", "z"}, {f.InpTextBox1.Text, f.InpTextBox2.Text, f.InpTextBox3.Text, f.InpTextBox4.Text})
        ' The constructor's AnswerModals reset Answered, so Nothing here means that no message box
        ' appeared.
        Assert.Null(Answered)
    End Sub

    <Fact>
    Sub BuscaPLU_AnEmptySearchChangesNothing()
        Dim f As frmMain = Open()
        Fill(f, "", "x", "", "")
        f.Busca_PLU("", 0)
        Assert.Equal("x", f.InpTextBox2.Text)
        Assert.Null(Answered)
    End Sub

    <Fact>
    Sub Quantity_StaysWithinTheBoundsOfCampo0()
        ' The quantity is limited to the range 2..3, so both ends can be reached with a couple of
        ' clicks.
        SetLine("interface.ini", "Valor Minimo=1" & vbCrLf & "Valor Maximo=999", "Valor Minimo=2" & vbCrLf & "Valor Maximo=3")
        Dim f As frmMain = Open()
        ' The quantity starts at the minimum, not at 1.
        Assert.Equal(2D, f.InpNumericUpDown.Value)
        f.InpButMenos.PerformClick()
        Assert.Equal(2D, f.InpNumericUpDown.Value)
        f.InpButMas.PerformClick()
        f.InpButMas.PerformClick()
        Assert.Equal(3D, f.InpNumericUpDown.Value)
        f.inpTextNumeric.Text = "4"
        ' A typed value above the maximum is put back to the maximum.
        Assert.Equal("3", f.inpTextNumeric.Text)
    End Sub

    <Fact>
    Sub Export_ToAnExistingFileYesAppendsAndNoOverwrites()
        Dim target As String = AppPath("Export.txt")
        Dim f As frmMain = Open()
        f.OutListBox.Items.Add("r1")
        ' Tab 3 is the export tab.
        f.TabControl1.SelectedIndex = 3
        f.ExpTextBoxFile.Text = target
        ' Because the target already exists, the export asks whether to append; Yes appends and No
        ' overwrites.
        File.WriteAllText(target, "old" & vbCrLf)
        AnswerModals(DialogResult.Yes)
        f.ExpButComenzarExportacion.PerformClick()
        Assert.Equal({"old", "r1"}, File.ReadAllLines(target))
        AnswerModals(DialogResult.No)
        f.ExpButComenzarExportacion.PerformClick()
        Assert.Equal({"r1"}, File.ReadAllLines(target))
        ' Answered keeps the last modal, which is the export question.
        Assert.Equal("Exportación", Answered.Text)
    End Sub

    <Fact>
    Sub Recover_NoDeletesLastScanLog()
        File.WriteAllText(AppPath("LastScan.log"), "1;a;2" & vbCrLf)
        ' The answer is set before Open because the recovery question is asked while the form
        ' opens.
        AnswerModals(DialogResult.No)
        Dim f As frmMain = Open()
        Assert.Equal(0, f.OutListBox.Items.Count)
        Assert.False(File.Exists(AppPath("LastScan.log")))
    End Sub
End Class
