Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests that drive the program: the files it reads and writes live beside
''' HiperScan.exe, so each test starts and ends with none of them there.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly AppDir As String = MiGetApplicationDirectory()
    Protected Forms As New List(Of Form)
    Protected Answered As Form
    Private WithEvents Answerer As New Timer With {.Interval = 50}
    Private Answer As DialogResult

    ''' <summary>A message box that a test does not wait for is answered too, so that the test fails rather than hangs.</summary>
    Protected Sub New()
        DeleteFiles()
        AnswerModals(DialogResult.OK)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answerer.Stop()
        For Each f As Form In Forms
            f.Dispose()
        Next
        DeleteFiles()
    End Sub

    Private Sub DeleteFiles()
        For Each name As String In {"interface.ini", "lookup.ini", "PLUS.TXT", "LastScan.log", "Export.txt"}
            File.Delete(AppPath(name))
        Next
    End Sub

    Protected Function AppPath(name As String) As String
        Return Path.Combine(AppDir, name)
    End Function

    ''' <summary>The three sample files, made by the program's own TestCode.</summary>
    Protected Sub SampleFiles()
        Dim t As New TestCode
        t.Crea_INTERFACE()
        t.Crea_LOOKUP()
        t.Crea_PLUS()
    End Sub

    ''' <summary>Changes one line of a settings file beside the program.</summary>
    Protected Sub SetLine(name As String, oldLine As String, newLine As String)
        Dim text As String = File.ReadAllText(AppPath(name))
        Assert.Contains(oldLine, text)
        File.WriteAllText(AppPath(name), text.Replace(oldLine, newLine))
    End Sub

    Protected Function Open() As frmMain
        Dim f As New frmMain()
        Forms.Add(f)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Runs one of a form's event handlers, as the control's event would.</summary>
    Protected Shared Sub Raise(target As Form, handler As String, sender As Object, Optional e As EventArgs = Nothing)
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {sender, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Each modal window (a message box or a dialog) from now on is answered with result; the last is kept in Answered.</summary>
    Protected Sub AnswerModals(result As DialogResult)
        Answer = result
        Answered = Nothing
        Answerer.Start()
    End Sub

    Private Sub Answerer_Tick(sender As Object, e As EventArgs) Handles Answerer.Tick
        Dim modal As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal)
        If modal Is Nothing Then Return
        Answered = modal
        modal.DialogResult = Answer
    End Sub
End Class
