Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the screens as a user does: shows one, clicks its controls, lets its timers run, and
''' finds the screen that the code opened by its name.
''' </summary>
Public MustInherit Class Screens
    Implements IDisposable

    ' Under the test host, Application.StartupPath is the host's folder; the program and its
    ' srDB.accdb are in the tests' own.
    Public Sub New()
        db.FolderName = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
    End Sub

    Protected Shared Function Show(name As String) As Form
        Dim f As Form = Activator.CreateInstance(GetType(title).Assembly.GetType("脳トレーニングアプリケーション." & name))
        f.Show()
        Return f
    End Function

    Protected Shared Sub Click(c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Protected Shared Sub ClickLabel(f As Form, text As String)
        Click(f.Controls.OfType(Of Label)().Single(Function(l) l.Text = text))
    End Sub

    Protected Shared Function Opened(name As String) As Form
        Return Application.OpenForms(name)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
    End Sub
End Class
