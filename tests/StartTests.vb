Imports System.Reflection
Imports System.Windows.Forms
Imports WindowsApplication1
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub MyApplicationShowsForm1()
        ' Reaches My.MyApplication by reflection and calls its non-public OnCreateMainForm, which
        ' sets MainForm to the startup form.
        Dim appType As Type = GetType(Form1).Assembly.GetType("WindowsApplication1.My.MyApplication")
        Dim app As Object = Activator.CreateInstance(appType)
        appType.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim form As Form1 = CType(appType.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), Form1)
        Try
            form.Show()
            ' Processes pending window messages so the form has finished showing before Visible is
            ' checked.
            Application.DoEvents()
            Assert.True(form.Visible)
            Assert.NotEmpty(form.Text)
        Finally
            ' Closes the form even when an assertion fails, so later tests do not find it among
            ' the open forms.
            form.Close()
        End Try
    End Sub
End Class
