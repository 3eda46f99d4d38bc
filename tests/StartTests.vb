Imports System.Reflection
Imports System.Windows.Forms

Public Class StartTests

    ''' <summary>
    ''' Starts the main form as the application framework does (MyApplication.OnCreateMainForm) with
    ''' a saved .sdof on the command line: the window loads that analysis, with its form resources
    ''' and its navigation bar on the General band.
    ''' </summary>
    <Fact>
    Public Sub FrameworkStartsTheMainWindowWithTheFileOnTheCommandLine()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "StartTest.sdof")
        Using stream As New IO.FileStream(file, IO.FileMode.Create)
            Dim analysis As New clsStructuralAnalysis With {.Title = "Blast wall W1"}
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(stream, analysis)
        End Using
        ' The framework's constructor installs a Windows Forms synchronization context; the test
        ' runner's own is put back afterwards.
        Dim runnerContext As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        Dim app As Object = GetType(frmSDOF).Assembly.GetType("WindowsApplication1.My.MyProject") _
            .GetProperty("Application", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing, Nothing)
        Dim commandLine As PropertyInfo = app.GetType().GetProperty("InternalCommandLine", BindingFlags.Instance Or BindingFlags.NonPublic)
        commandLine.SetValue(app, New ObjectModel.ReadOnlyCollection(Of String)({file}), Nothing)
        Try
            app.GetType().GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
            Dim main As frmSDOF = app.GetType().GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app, Nothing)
            main.Show()
            Application.DoEvents()
            Assert.EndsWith(" - StartTest", main.Text)
            Assert.Equal("Blast wall W1", main.Controls.Find("txtAnalysisTitle", True)(0).Text)
            Dim bar As Guifreaks.Navisuite.NaviBar = main.Controls.Find("naviBar", True)(0)
            Assert.Equal("nbandGeneral", bar.ActiveBand.Name)
            main.Dispose()
        Finally
            commandLine.SetValue(app, New ObjectModel.ReadOnlyCollection(Of String)(New String() {}), Nothing)
            Threading.SynchronizationContext.SetSynchronizationContext(runnerContext)
        End Try
    End Sub
End Class
