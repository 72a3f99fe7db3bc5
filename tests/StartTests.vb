Imports System.Diagnostics

Public Class StartTests

    <Fact> Public Sub Start_ShowsLicenceThenFourTabsInOrder()
        Harness.RunOnUi(
            Sub()
                Dim main = Harness.StartMain()
                Assert.Contains("End User Licence Agreement", Harness.LicenceText)
                Assert.True(main.Visible)
                Assert.Equal({"Configuration (Required)", "Archive Schedule", "Notification", "Archive Manager"},
                             main.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray())
                Assert.Same(main.tabOptionsPage, main.TabControl1.SelectedTab)
            End Sub)
    End Sub

End Class
