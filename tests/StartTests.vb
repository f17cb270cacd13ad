<Assembly: Apartment(Threading.ApartmentState.STA)>

Public Class StartTests
    ''' <summary>Job 1: the main window comes up as My.Application makes it, in its stored place.</summary>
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
End Class
