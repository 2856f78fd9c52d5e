Imports System.Reflection

' One collection on one worker thread: the forms, the clipboard and the default instances of
' My.Forms all belong to the thread that made them.
<Assembly: CollectionBehavior(CollectionBehavior.CollectionPerAssembly, MaxParallelThreads:=1)>

''' <summary>
''' Plumbing shared by the tests: the program's own default Form1, its private members by
''' reflection, and small input files.
''' </summary>
Module Helpers

    ''' <summary>
    ''' The default instance that My.Application shows at start; frmDetails reads from it too.
    ''' </summary>
    Function ShownForm1() As Form1
        WindowsFormsSynchronizationContext.AutoInstall = False
        Dim f As Form1 = Global.TXTEVTVWR.My.MyProject.Forms.Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Function CallPrivate(ByVal o As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return o.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(o, args)
    End Function

    Function GetPrivate(ByVal o As Object, ByVal name As String) As Object
        Return o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function

    Sub SetPrivate(ByVal o As Object, ByVal name As String, ByVal value As Object)
        o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(o, value)
    End Sub

    Function TempFile(ByVal ext As String, ByVal ParamArray lines() As String) As String
        Dim p As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ext)
        File.WriteAllLines(p, lines)
        Return p
    End Function

End Module

''' <summary>
''' Each test gets a fresh shown Form1 and closes it afterwards. An exception that Windows Forms
''' catches in an event handler fails the test.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly f As Form1
    ''' <summary>
    ''' Texts of the message boxes shown, each closed with OK, unless the test answers otherwise.
    ''' </summary>
    Protected ReadOnly messages As New List(Of String)
    Private ReadOnly caught As New List(Of Exception)
    Private answering As Timer

    Protected Sub New()
        AddHandler Application.ThreadException, AddressOf OnThreadException
        Answer(Sub(d)
                   messages.Add(GetPrivate(d, "msgbox_text"))
                   d.DialogResult = DialogResult.OK
               End Sub)
        f = ShownForm1()
    End Sub

    Private Sub OnThreadException(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        caught.Add(e.Exception)
    End Sub

    ''' <summary>
    ''' Answers each modal dialog the program opens (MsgBox, InputBox, Dialog1, the file dialog)
    ''' from a timer, so that the program's ShowDialog returns; answer must close it.
    ''' </summary>
    Protected Sub Answer(ByVal answer As Action(Of Form))
        If answering IsNot Nothing Then answering.Dispose()
        answering = New Timer With {.Interval = 50}
        AddHandler answering.Tick, Sub()
                                       Dim d As Form = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(o) o.Modal)
                                       If d IsNot Nothing Then answer(d)
                                   End Sub
        answering.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        answering.Dispose()
        f.Close()
        f.Dispose()
        RemoveHandler Application.ThreadException, AddressOf OnThreadException
        Assert.Empty(caught)
    End Sub

End Class
