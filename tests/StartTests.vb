<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub MainWindowLoadsWithItsRibbonTabsAndDatabases()
        Ui.Run(Sub(menu)
                   ' The five tabs must appear in this order with Manager active, and the three
                   ' .mdb files and description.xml must exist before any project is opened.
                   Assert.Equal({"Manager", "Interface", "Log", "Training", "Supervisor"}, menu.ribbon.Tabs.Select(Function(t) t.Text).ToArray())
                   Assert.True(menu.ManagerTab.Active)
                   For Each db As String In {"vo-CE.mdb", "vo-CEip.mdb", "vo-CEdb.mdb", "description.xml"}
                       Assert.True(File.Exists(Path.Combine(Ui.Documents, "vo-CE Tools", "database", db)), db)
                   Next
                   Assert.False(RibbonMenu.PrjOpened)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub
End Class
