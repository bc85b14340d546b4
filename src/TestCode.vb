' Builds sample configuration files beside the running program: two settings files through
' INIFileHandler and one semicolon-separated data file. Each settings method fills a new handler
' by calling AddSection and then AddSetting, relying on each setting landing in the section added
' just before it. It then saves with WriteINIFile and shows a message box when that returns False.
' Crea_PLUS writes the data file with a StreamWriter directly. The three methods share only the
' program directory held in MiPathPrograma.
Imports System
Imports System.Windows.Forms
Imports System.IO

Public Class TestCode

    ''' <summary>
    ''' Filled when each TestCode is created, from the folder of the executing assembly's first
    ''' module; every output path appends a backslash and a file name to it.
    ''' </summary>
    Dim MiPathPrograma As String = MiGetApplicationDirectory()

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Writes interface.ini with a General and an Export section followed by five Campo sections,
    ''' saved in the order added, so Campo 0 comes after Campo 4 in the file.
    ''' </summary>
    Sub Crea_INTERFACE()
        ' GRABAR UN INTERFACE TEST   -------------------------------------
        Dim objINIFile As New INIFileHandler
        ' Stored as a bare file name, unlike the full path Crea_LOOKUP stores in its Fichero
        ' setting.
        Dim FICH As String = "Export.txt"
        objINIFile.Sections.AddSection("General")
        objINIFile.Sections.AddSetting("OK Auto", "0")
        objINIFile.Sections.AddSetting("OK Intervalo", "2000")

        objINIFile.Sections.AddSection("Export")
        objINIFile.Sections.AddSetting("Fichero", FICH)
        objINIFile.Sections.AddSetting("Separador de campos", ";")

        objINIFile.Sections.AddSection("Campo 1")
        objINIFile.Sections.AddSetting("Label Nombre", "Código de Barras")
        objINIFile.Sections.AddSetting("Campo input", "1")
        objINIFile.Sections.AddSetting("Maximo Caracteres", "50")
        objINIFile.Sections.AddSetting("Valor Minimo", "80000000")
        ' Values are kept as text; 9999999999999 is beyond the Integer range, so converting it
        ' with miEntero gives 0.
        objINIFile.Sections.AddSetting("Valor Maximo", "9999999999999")

        ' No AddSection separates these from the lines above, so they stay in Campo 1.
        objINIFile.Sections.AddSetting("LookUp", "0")
        objINIFile.Sections.AddSetting("Grabar en fichero de salida", "1")
        objINIFile.Sections.AddSetting("BackColor", "255;212;212")


        objINIFile.Sections.AddSection("Campo 2")
        objINIFile.Sections.AddSetting("Label Nombre", "Descripción")
        objINIFile.Sections.AddSetting("Campo input", "0")
        objINIFile.Sections.AddSetting("Maximo Caracteres", "40")
        ' Empty values are written as "Valor Minimo=" and read back as "", the same result a
        ' lookup of a missing key returns.
        objINIFile.Sections.AddSetting("Valor Minimo", "")
        objINIFile.Sections.AddSetting("Valor Maximo", "")
        objINIFile.Sections.AddSetting("LookUp", "1")
        objINIFile.Sections.AddSetting("Grabar en fichero de salida", "0")
        objINIFile.Sections.AddSetting("BackColor", "")

        objINIFile.Sections.AddSection("Campo 3")
        objINIFile.Sections.AddSetting("Label Nombre", "P.V.P.")
        objINIFile.Sections.AddSetting("Campo input", "0")
        objINIFile.Sections.AddSetting("Maximo Caracteres", "9")
        objINIFile.Sections.AddSetting("Valor Minimo", "")
        objINIFile.Sections.AddSetting("Valor Maximo", "")
        objINIFile.Sections.AddSetting("LookUp", "2")
        objINIFile.Sections.AddSetting("Grabar en fichero de salida", "1")
        objINIFile.Sections.AddSetting("BackColor", "")

        objINIFile.Sections.AddSection("Campo 4")
        objINIFile.Sections.AddSetting("Label Nombre", "STOCK")
        objINIFile.Sections.AddSetting("Campo input", "0")
        objINIFile.Sections.AddSetting("Maximo Caracteres", "4")
        objINIFile.Sections.AddSetting("Valor Minimo", "")
        objINIFile.Sections.AddSetting("Valor Maximo", "")
        objINIFile.Sections.AddSetting("LookUp", "3")
        objINIFile.Sections.AddSetting("Grabar en fichero de salida", "1")
        objINIFile.Sections.AddSetting("BackColor", "")


        objINIFile.Sections.AddSection("Campo 0")
        objINIFile.Sections.AddSetting("Label Nombre", "Inventario")
        objINIFile.Sections.AddSetting("Campo input", "1")
        objINIFile.Sections.AddSetting("Maximo Caracteres", "3")
        objINIFile.Sections.AddSetting("Valor Minimo", "1")
        objINIFile.Sections.AddSetting("Valor Maximo", "999")
        objINIFile.Sections.AddSetting("LookUp", "")
        objINIFile.Sections.AddSetting("Grabar en fichero de salida", "1")
        objINIFile.Sections.AddSetting("BackColor", "")

        Dim sFile As String = Me.MiPathPrograma + "\interface.ini"
        ' WriteINIFile reports failure through its return value instead of throwing, so this check
        ' is the only sign that a save failed.
        If objINIFile.WriteINIFile(sFile) = False Then
            MessageBox.Show("Problemas grabando interface.ini" + vbCrLf + sFile)
            Return
        End If

    End Sub

    ''' <summary>
    ''' Writes lookup.ini beside the program; its Fichero setting points to the file Crea_PLUS
    ''' writes, under the same name.
    ''' </summary>
    Sub Crea_LOOKUP()

        ' GRABAR UN LOOKUP ------------------------------------------------
        Dim objINIFile As New INIFileHandler
        Dim FICH As String = Me.MiPathPrograma + "\PLUS.TXT"

        objINIFile.Sections.AddSection("General")
        objINIFile.Sections.AddSetting("Fichero", FICH)
        objINIFile.Sections.AddSetting("Separador de campos", ";")
        objINIFile.Sections.AddSetting("Maximo campos lectura", "4")
        objINIFile.Sections.AddSetting("Numero campo ID", "1")
        objINIFile.Sections.AddSetting("Mensaje de error cuando no existe ID", "1")

        objINIFile.Sections.AddSection("Campo 1")
        objINIFile.Sections.AddSetting("Nombre", "Código")
        objINIFile.Sections.AddSetting("Tipo", "String")
        objINIFile.Sections.AddSetting("Width", "50")
        objINIFile.Sections.AddSetting("ID", "0")

        objINIFile.Sections.AddSection("Campo 2")
        objINIFile.Sections.AddSetting("Nombre", "Descripción")
        objINIFile.Sections.AddSetting("Tipo", "String")
        objINIFile.Sections.AddSetting("Width", "110")
        objINIFile.Sections.AddSetting("ID", "1")

        objINIFile.Sections.AddSection("Campo 3")
        objINIFile.Sections.AddSetting("Nombre", "P.V.P.")
        objINIFile.Sections.AddSetting("Tipo", "Moneda")
        ' Campo 3 and Campo 4 carry no Width setting; reading Width from them gives "".
        objINIFile.Sections.AddSetting("ID", "3")

        objINIFile.Sections.AddSection("Campo 4")
        objINIFile.Sections.AddSetting("Nombre", "Stock")
        objINIFile.Sections.AddSetting("Tipo", "Integer")
        objINIFile.Sections.AddSetting("ID", "4")

        Dim sFile As String = Me.MiPathPrograma + "\lookup.ini"
        If objINIFile.WriteINIFile(sFile) = False Then
            MessageBox.Show("Problemas grabando lookup.ini" + vbCrLf + sFile)
            Return
        End If
    End Sub

    Sub Crea_PLUS()
        ' GENERAR UN PLUS -------------------------------------------------
        Dim sFichero As String = MiPathPrograma + "\PLUS.TXT"

        Try
            ' Passing False overwrites any existing PLUS.TXT; each row has five fields separated
            ' by ';', the separator lookup.ini names.
            Dim sw As New StreamWriter(sFichero, False)
            sw.WriteLine("1001;Desc 1;Otro Campo 1;91.9;11")
            sw.WriteLine("1002;Desc 2;Otro Campo 2;92.9;12")
            sw.WriteLine("1003;Desc 3;Otro Campo 3;93.9;13")
            sw.WriteLine("1004;Desc 4;Otro Campo 4;94.9;14")
            sw.WriteLine("1005;Desc 5;Otro Campo 5;95.9;15")
            sw.WriteLine("1006;Desc 6;Otro Campo 6;96.9;16")
            sw.WriteLine("1007;Desc 7;Otro Campo 7;97.9;17")
            sw.WriteLine("1008;Desc 8;Otro Campo 8;98.9;18")
            sw.WriteLine("1009;Desc 9;Otro Campo 9;99.9;19")
            sw.Close()
        Catch ex As Exception
            ' Any failure while creating or writing the file is reported by message box only;
            ' nothing is returned to the caller.
            MessageBox.Show("Problemas grabando plus.txt" + vbCrLf + sFichero)
        End Try

    End Sub
End Class
