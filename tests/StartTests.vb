''' <summary>
''' Checks the main form as it loads the seed data. The first test covers the header label, the
''' course tree and its dates, the person and waiting-list grids, which tabs show for a course
''' versus a date, and which grid the filter box follows on each tab. The second test checks the
''' inactive flags that loading writes to the database and the node colours shown once both active
''' check boxes are ticked.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub OpensWithTreeOfSeedCourses()
        Using p As New Plugin
            Dim m = p.Main
            Assert.Contains("Eventmanagement", Plugin.Find(Of Label)(m.panTop).Select(Function(l) l.Text))
            Dim kurse = m.trvSchulung.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToList
            Assert.Equal({"Anwenderseminar", "Grundschulung Facility Management"}, kurse)
            ' The two courses hold three dates between them.
            Assert.Equal(3, m.trvSchulung.Nodes(0).Nodes(0).Nodes.Count + m.trvSchulung.Nodes(0).Nodes(1).Nodes.Count)
            Assert.NotEqual(0, m.dgPers.Rows.Count)
            ' Only person 1005 is on the waiting list in the seed.
            Assert.Equal({"1005"}, CType(m.dgWarteliste.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("pnr").ToString))
            p.SelectNode(1)
            ' The session tab is shown only while a date node is selected, not a course node.
            Assert.DoesNotContain(m.TabSessionBearbeiten, m.TabControl1.TabPages.Cast(Of TabPage))
            p.SelectNode(0, 0)
            Assert.Contains(m.TabSessionBearbeiten, m.TabControl1.TabPages.Cast(Of TabPage))
            Assert.Equal(2, m.dgSession.Rows.Count)
            For Each t In {m.TabPers, m.TabWarteliste, m.TabSessionBearbeiten}
                m.TabControl1.SelectedTab = t
                ' The filter box must bind to the first grid on the selected tab, whether it is a
                ' direct child or nested deeper.
                Assert.Same(t.Controls.Cast(Of Control).Concat(Plugin.Find(Of DataGridView)(t)).OfType(Of DataGridView).First, m.DataGridFilterBox1.Datagrid)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub MarksPastCoursesAndDatesInactiveOnLoad()
        Using p As New Plugin
            ' Ordered by autoid descending, only the newest course is flagged inactive on load;
            ' for dates, the two newest are.
            Assert.Equal("True,False,False", String.Join(",", Plugin.Ds.RunQuery("select inaktiv from t_evm_kurse order by autoid desc").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
            Assert.Equal("True,True,False,False,False", String.Join(",", Plugin.Ds.RunQuery("select inaktiv from t_evm_termin order by autoid desc").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
            p.Main.chkAktivKurs.Checked = True
            p.Main.chkAktivTermin.Checked = True
            Dim kurse = p.Main.trvSchulung.Nodes(0).Nodes
            ' With both check boxes ticked the tree lists three courses instead of the two shown
            ' at start. The inactive one is shaded PeachPuff and inactive dates are Khaki.
            Assert.Equal({Drawing.Color.Empty, Drawing.Color.Empty, Drawing.Color.PeachPuff}, kurse.Cast(Of TreeNode).Select(Function(n) n.BackColor))
            Assert.Equal({Drawing.Color.Khaki, Drawing.Color.Empty}, kurse(1).Nodes.Cast(Of TreeNode).Select(Function(n) n.BackColor))
            Assert.Equal(Drawing.Color.Khaki, kurse(2).Nodes(0).BackColor)
        End Using
    End Sub

End Class
