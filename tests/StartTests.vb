Public Class StartTests

    <Fact>
    Public Sub OpensWithTreeOfSeedCourses()
        Using p As New Plugin
            Dim tree As TreeView = p.Main.trvSchulung
            Dim kurse = tree.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToList
            Assert.Contains("Anwenderseminar", kurse)
            Assert.Contains("Grundschulung Facility Management", kurse)
        End Using
    End Sub

End Class
