''' <summary>
''' Shows the codes of keys typed into STtextKey. KeyDown puts e.KeyValue in STlabelKeyDn, and
''' KeyPress puts the character code from Asc in STlabelKeyPres, both converted to text implicitly.
''' On load it fills labels with the operating system version, the .NET runtime version, and this
''' form's own width and height. Exceptions in these handlers are caught and ignored.
''' </summary>
Public Class frmST

    Private Sub STtextKey_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles STtextKey.KeyDown
        Try
            Me.STlabelKeyDn.Text = e.KeyValue
        Catch ex As Exception

        End Try
    End Sub

    Private Sub STtextKey_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles STtextKey.KeyPress
        Try
            Me.STlabelKeyPres.Text = Asc(e.KeyChar)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub STtextKey_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles STtextKey.KeyUp

    End Sub
    Private Sub frmST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Me.STlblOS.Text = Environment.OSVersion.ToString()
            Me.STlblVER.Text = ".NET " + Environment.Version.ToString()
            Me.STlblPANT.Text = "Pantalla: " & Me.Width & " x " & Me.Height

        Catch ex As Exception

        End Try
    End Sub

    Private Sub STtextKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles STtextKey.TextChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
