' The tests share one screen, and the start test looks for the window by its title.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shows a Form1 for each test and answers its message boxes and open dialogs from a timer, so
''' nothing waits for a person. Message box texts are kept in Messages.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Friend ReadOnly Form As MPEGAnalyser.Form1
    Friend Reply As DialogResult = DialogResult.OK
    Friend ReadOnly Messages As New List(Of String)
    Private ReadOnly Answerer As New Timer With {.Interval = 100}
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())

    Protected Sub New()
        Environment.SetEnvironmentVariable("MPEGANALYSER_TOOLS", IO.Path.GetFullPath(IO.Path.Combine(
            AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "tools", "bin")) & "/")
        IO.Directory.CreateDirectory(Folder)
        Form = New MPEGAnalyser.Form1
        Form.Show()
        AddHandler Answerer.Tick, AddressOf Answer
        Answerer.Start()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToArray()
            Dim text As Reflection.FieldInfo = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If text Is Nothing Then
                dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
            Else
                Messages.Add(text.GetValue(dialog))
                dialog.DialogResult = Reply
            End If
        Next
    End Sub

    ''' <summary>Writes a file of these bytes in the test's own folder and returns its path.</summary>
    Friend Function Clip(ByVal name As String, ByVal ParamArray bytes() As Byte) As String
        Dim path As String = IO.Path.Combine(Folder, name)
        IO.File.WriteAllBytes(path, bytes)
        Return path
    End Function

    ''' <summary>Drops these files on the window, as Explorer would.</summary>
    Friend Function Drop(ByVal ParamArray paths() As String) As DragEventArgs
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, paths), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        For Each name As String In {"OnDragEnter", "OnDragDrop"}
            GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Form, {e})
        Next
        Return e
    End Function

    ''' <summary>Runs the window's messages until the condition holds, for 20 seconds at most.</summary>
    Friend Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim limit As Date = Date.Now.AddSeconds(20)
        Do Until condition() OrElse Date.Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(condition())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answerer.Dispose()
        Form.Dispose()
        IO.Directory.Delete(Folder, True)
    End Sub

End Class
