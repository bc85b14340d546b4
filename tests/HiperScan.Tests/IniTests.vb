''' <summary>The INI reader and writer that every settings file of the program goes through.</summary>
Public Class IniTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own empty temp file, and
    ''' Dispose deletes it.
    ''' </summary>
    Private ReadOnly FileName As String = Path.GetTempFileName()

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(FileName)
    End Sub

    ''' <summary>
    ''' Lines are joined with CRLF and no trailing newline, and a failed read fails the test right
    ''' away.
    ''' </summary>
    Private Function Read(ParamArray lines() As String) As INIFileHandler
        File.WriteAllText(FileName, String.Join(vbCrLf, lines))
        Dim ini As New INIFileHandler()
        Assert.True(ini.ReadFile(FileName))
        Return ini
    End Function

    <Fact>
    Sub ReadFile_SkipsCommentsBlanksAndSettingsBeforeTheFirstSection()
        ' The setting before any section, the comment and the blank line are dropped; spaces
        ' around the key and the value are trimmed.
        Dim ini As INIFileHandler = Read("early=1", "[General]", ";note=2", "", "Fichero = a.txt ", "[Campo 1]", "LookUp=0")
        Assert.Equal(2, ini.Sections.Count)
        Assert.Equal({"Fichero"}, ini("General").Settings.AllKeys)
        Assert.Equal("a.txt", ini("General")("Fichero"))
        Assert.Equal("0", ini("Campo 1")("LookUp"))
    End Sub

    <Fact>
    Sub ReadFile_SplitsOnTheFirstEqualsAndJoinsARepeatedKey()
        ' The line is split at its first "=", so the value keeps the later ones; a repeated key
        ' comes back as its values joined by a comma, here "1,2".
        Dim ini As INIFileHandler = Read("[S]", "BackColor=a=b;c", "k=1", "k=2")
        Assert.Equal("a=b;c", ini("S")("BackColor"))
        Assert.Equal("1,2", ini("S")("k"))
    End Sub

    <Fact>
    Sub ReadFile_SkipsALineWithoutEqualsAndAnIndentedCommentAndFailsForAMissingFile()
        ' A line with no "=" and an indented comment are both skipped, while the empty section [T]
        ' still counts.
        Dim ini As INIFileHandler = Read("[S]", "k=v", "broken", "  ;note=1", "[T]")
        Assert.Equal({"k"}, ini("S").Settings.AllKeys)
        Assert.Equal(2, ini.Sections.Count)
        Assert.False(ini.ReadFile(FileName & ".missing"))
    End Sub

    <Fact>
    Sub UnknownSectionOrKey_GivesEmptyAnswers()
        Dim ini As INIFileHandler = Read("[S]", "k=v")
        ' An unknown section name, an unknown key or an index out of range gives an empty answer
        ' instead of throwing.
        Assert.Equal("", ini("X").Name)
        Assert.Equal("", ini("X")("k"))
        Assert.Equal("", ini("S")("other"))
        Assert.Equal("", ini.Sections(7).Name)
    End Sub

    <Fact>
    Sub WriteINIFile_WritesInInsertionOrderAndReadsBack()
        Dim ini As New INIFileHandler()
        ' AddSetting adds to the section added last, so z and a go to Campo 1 and k goes to Campo
        ' 0.
        ini.Sections.AddSection("Campo 1")
        ini.Sections.AddSetting("z", "1")
        ini.Sections.AddSetting("a", "")
        ini.Sections.AddSection("Campo 0")
        ini.Sections.AddSetting("k", "x=y")
        Assert.True(ini.WriteINIFile(FileName))
        ' Sections are separated by a blank line, with no trailing newline; an empty value is
        ' written as "a=".
        Assert.Equal("[Campo 1]" & vbCrLf & "z=1" & vbCrLf & "a=" & vbCrLf & vbCrLf & "[Campo 0]" & vbCrLf & "k=x=y", File.ReadAllText(FileName))
        Dim back As New INIFileHandler(FileName)
        Assert.Equal(ini.ToString(), back.ToString())
    End Sub

    <Fact>
    Sub WriteINIFile_WithNoSectionsFailsAndLeavesTheFile()
        File.WriteAllText(FileName, "keep")
        Assert.False(New INIFileHandler().WriteINIFile(FileName))
        Assert.Equal("keep", File.ReadAllText(FileName))
    End Sub

    <Fact>
    Sub MiEntero_GivesZeroForTextThatIsNoInteger()
        Assert.Equal(2000, miEntero("2000"))
        Assert.Equal(0, miEntero(""))
        Assert.Equal(0, miEntero("2s"))
        ' A value too large for Integer also gives 0.
        Assert.Equal(0, miEntero("99999999999"))
    End Sub
End Class
