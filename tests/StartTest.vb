''' <summary>
''' Checks a first, unregistered start. The main window shows with regOK at 0, the paid items are
''' disabled while three drop-down buttons stay enabled, and each of the nine category folders
''' exists under DataFolderP.
''' </summary>
Public Class StartTest
    Inherits Host

    <Fact>
    Public Sub Unregistered_start_locks_the_paid_parts_and_makes_the_data_folders()
        Dim main As Form1 = Start()

        Assert.True(main.Visible)
        Assert.Equal(0, main.regOK)
        For Each paid As ToolStripItem In {main.ToolStripDropDownButton10, main.ToolStripDropDownButton9, main.ToolStripDropDownButton7,
                main.ToolStripDropDownButton5, main.ToolStripDropDownButton4, main.ToolStripDropDownButton3,
                main.ToolStripDropDownButton1, main.ToolStripButton5, main.強制取得ToolStripMenuItem1, main.最新データの確認ToolStripMenuItem}
            ' paid.Text names the failing item in the assertion message.
            Assert.False(paid.Enabled, paid.Text)
        Next
        Assert.True(main.ToolStripDropDownButton11.Enabled)
        Assert.True(main.ToolStripDropDownButton8.Enabled)
        Assert.True(main.ToolStripDropDownButton6.Enabled)
        For Each category As String In {"所得税", "源泉所得税", "譲渡所得", "相続税・贈与税", "財産の評価", "法人税", "消費税", "印紙税", "法定調書"}
            Assert.True(Directory.Exists(Path.Combine(DataFolderP, category)), category)
        Next
    End Sub
End Class
