Imports My_WDP_Tools

Public Class LauncherTests
    Public Sub New()
        Host.Ready()
    End Sub

    <Fact>
    Public Sub LauncherReadsItsStatesAndListsTheLangFilesInItsMenu()
        Dim launcher As Launcher = My_WDP_Tools.My.MyProject.Forms.Launcher
        launcher.Show()
        Assert.False(launcher.CheckBox1.Checked)
        Dim names As New List(Of String)
        For Each item As ToolStripItem In launcher.ContextMenuStrip1.Items
            names.Add(item.Text)
        Next
        names.Sort()
        Assert.Equal(New String() {"en-US", "fr-FR"}, names.ToArray())

        launcher.ContextMenuStrip1.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "fr-FR").PerformClick()
        Dim french As String = Path.Combine(AppPaths.SourceDir, "Lang", "fr-FR.xml")
        Assert.Equal(Launcher.LireMultiLang_Text("", "ZensaNorCusto_RemWaterM", french, "?"), launcher.ZensaNorCusto_RemWaterM.Text)
        Assert.Equal(Launcher.LireMultiLang_Text("", "SbLabel1", french, "?"), My_WDP_Tools.My.MyProject.Forms.My_WDP_Start_Button.TitleLabel.Text)
        Assert.NotEqual("?", launcher.ZensaNorCusto_RemWaterM.Text)
    End Sub
End Class
