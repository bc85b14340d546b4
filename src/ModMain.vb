Imports System.IO
Imports System.Reflection
Module ModMain

    Public Function MiGetApplicationDirectory() As String
        ' The folder of the file that holds this assembly, taken from its first module.
        Return Path.GetDirectoryName(Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)
    End Function

    Public Function miEntero(ByVal sValor As String) As Integer
        'Funcion para convertir un posible numero alfanumerico en un numero entero (si puede)
        Try
            ' Empty, non-numeric or out-of-range text returns 0, so 0 also signals failure;
            ' fractional text is rounded.
            Return CType(sValor, Integer) 'Se pilla el error si no puede convertirlo en numero..
        Catch ex As Exception
            Return 0
        End Try
    End Function
End Module
