Imports System.Reflection
Imports System.Windows.Forms

Public Class StartTests
    Inherits WindowTests

    ''' <summary>
    ''' Starts the main form as the application framework does (MyApplication.OnCreateMainForm) with
    ''' the path on the command line, and shows it.
    ''' </summary>
    Private Shared Function Start(file As String) As frmSDOF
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
            Return main
        Finally
            commandLine.SetValue(app, New ObjectModel.ReadOnlyCollection(Of String)(New String() {}), Nothing)
            Threading.SynchronizationContext.SetSynchronizationContext(runnerContext)
        End Try
    End Function

    ''' <summary>
    ''' A saved .sdof on the command line: the window loads that analysis, with its form resources
    ''' and its navigation bar on the General band.
    ''' </summary>
    <Fact>
    Public Sub FrameworkStartsTheMainWindowWithTheFileOnTheCommandLine()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "StartTest.sdof")
        Using stream As New IO.FileStream(file, IO.FileMode.Create)
            Dim analysis As New clsStructuralAnalysis With {.Title = "Blast wall W1"}
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(stream, analysis)
        End Using
        Dim main As frmSDOF = Start(file)
        Assert.EndsWith(" - StartTest", main.Text)
        Assert.Equal("Blast wall W1", main.Controls.Find("txtAnalysisTitle", True)(0).Text)
        Dim bar As Guifreaks.Navisuite.NaviBar = main.Controls.Find("naviBar", True)(0)
        Assert.Equal("nbandGeneral", bar.ActiveBand.Name)
    End Sub

    ''' <summary>A path that does not exist: the window says so and opens a new, unsaved analysis.</summary>
    <Fact>
    Public Sub MissingFileOnTheCommandLineGivesANewAnalysis()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".sdof")
        Using boxes As New Boxes("OK")
            Dim main As frmSDOF = Start(file)
            Assert.Equal({file & "File not found."}, boxes.Texts)
            Assert.EndsWith(" - Unsaved analysis", main.Text)
            Assert.Equal("", main.FilePath)
        End Using
    End Sub
End Class
