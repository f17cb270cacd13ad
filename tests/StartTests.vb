<Assembly: Apartment(Threading.ApartmentState.STA)>

Public Class StartTests
    ''' <summary>The main window comes up as My.Application makes it, in its stored place.</summary>
    <Test()> Public Sub MainWindowOpensWithFileMenuAndStoredPlace()
        F.MdiForm.Dispose()
        Global.DrawDungeonMapEditer.My.MySettings.Default.Window_MAIN = New Rectangle(40, 30, 600, 400)
        Dim m As MdiForm = F.MdiForm
        m.Show()
        Assert.AreEqual("ファイル", m.MenuStrip1.Items(0).Text)
        Assert.IsNotNull(m.新規作成ToolStripMenuItem.Image)
        Assert.IsFalse(m.保存ToolStripMenuItem.Enabled)
        Assert.AreEqual(New Rectangle(40, 30, 600, 400), New Rectangle(m.Location, m.Size))
    End Sub

    ''' <summary>At shutdown every setting is written, also those this run left as they were.</summary>
    <Test()> Public Sub ShutdownSavesTheSettingsForTheNextRun()
        Dim s As Global.DrawDungeonMapEditer.My.MySettings = Global.DrawDungeonMapEditer.My.MySettings.Default
        Dim since As Date = Date.Now.AddSeconds(-1)
        Dim shutdown As Action = Sub() GetType(ApplicationServices.WindowsFormsApplicationBase).GetMethod("OnShutdown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Global.DrawDungeonMapEditer.My.MyProject.Application, Nothing)
        shutdown()
        ' The file that shutdown wrote is removed, so that the next run starts from the defaults.
        Dim written As New List(Of String)
        For Each f As String In IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", IO.SearchOption.AllDirectories)
            If IO.File.GetLastWriteTime(f) >= since Then written.Add(f) : IO.File.Delete(f)
        Next
        Assert.AreEqual(1, written.Count)
        s.Reload()
        s.Window_RECT_SET = New Rectangle(5, 6, 300, 200)
        shutdown()
        Dim back As New Global.DrawDungeonMapEditer.My.MySettings
        Assert.AreEqual(New Rectangle(5, 6, 300, 200), back.Window_RECT_SET)
        Assert.AreEqual(".", back.DefaultPass)
        Assert.AreEqual(0, back.Window_RECT_MAIN.Width)
        IO.File.Delete(written(0))
    End Sub
End Class
