''' <summary>
''' Tests the date dialogs of a course: adding a date with an extra day and finding it in the
''' calendar, refusing a date without a description, and editing, copying and deleting a date. Each
''' test drives the dialogs through Plugin.Modal handlers, given in the order the windows open. It
''' then checks t_evm_termin, t_evm_termin_tag and the course tree. New dates are computed relative
''' to Date.Today.
''' </summary>
Public Class TerminTests

    <Fact>
    Public Sub AddsDateWithExtraDayAndShowsItInCalendar()
        Using p As New Plugin
            ' Node (1) is the second course, Grundschulung Facility Management, whose dates these
            ' tests change.
            p.SelectNode(1)
            Dim von = Date.Today.AddDays(100)
            Plugin.Modal(Sub() p.Main.cmdTerminAdd.PerformClick(),
                         Sub(f)
                             Dim d = CType(f, FTerminAdd)
                             d.cbBeschreibung.Text = "Grundschulung Sommer" : d.tbSeminarort.Text = "Linz" : d.dtpVon.Value = von : d.dtpBis.Value = von
                             d.cmdSave.PerformClick()
                             ' The second handler presses OK on the message box that comes between
                             ' the dialogs. The third fills in FAddDatum, which this button opens.
                             d.cmdAddTage.PerformClick()
                             d.cmdClose.PerformClick()
                         End Sub,
                         Sub(f) Plugin.Press(f, "OK"),
                         Sub(f)
                             Dim a = CType(f, FAddDatum)
                             a.DateTimePicker1.Value = von.AddDays(7)
                             a.cmdAdd.PerformClick()
                             a.cmdClose.PerformClick()
                         End Sub)
            Dim id = Plugin.Scalar("select autoid from t_evm_termin where terminbeschreibung='Grundschulung Sommer' and seminarort='Linz' and kursid=2")
            ' The extra day, seven days after the start, is stored for the new date.
            Assert.Equal(von.AddDays(7), Plugin.Scalar("select datum from t_evm_termin_tag where terminid=" & id))
            ' The new date becomes the second node under the second course, its text starting with
            ' the description.
            Assert.StartsWith("Grundschulung Sommer / ", p.Main.trvSchulung.Nodes(0).Nodes(1).Nodes(1).Text)
            p.Main.cmdKalendar.PerformClick()
            Dim cal = Application.OpenForms.OfType(Of Calendaransicht).Single
            ' Selecting the start date in the calendar lists the course and description among that
            ' day's entries.
            cal.calTermine.SetDate(von)
            Assert.Contains(cal.lstTermine.Items.Cast(Of String), Function(s) s.StartsWith("Grundschulung Facility Management: Grundschulung Sommer"))
            cal.Close()
        End Using
    End Sub

    <Fact>
    Public Sub RefusesDateWithoutDescriptionAndExtraDaysBeforeSaving()
        Using p As New Plugin
            p.SelectNode(1)
            Plugin.Modal(Sub() p.Main.cmdTerminAdd.PerformClick(),
                         Sub(f)
                             Dim d = CType(f, FTerminAdd)
                             ' DayOfWeek runs from 0 for Sunday to 6 for Saturday, so adding 13
                             ' minus it always lands on next week's Saturday. On a Wednesday (3),
                             ' for example, it adds 10 days.
                             Dim samstag = Date.Today.AddDays(13 - Date.Today.DayOfWeek)
                             d.dtpVon.Value = samstag ' ends on the next Friday
                             ' Setting dtpVon moves dtpBis by itself, to six days later.
                             Assert.Equal(samstag.AddDays(6), d.dtpBis.Value.Date)
                             d.cbBeschreibung.Text = ""
                             d.cmdSave.PerformClick()
                             ' Without a description, neither the save nor the extra-day button
                             ' may store anything.
                             d.cmdAddTage.PerformClick()
                             d.cmdClose.PerformClick()
                         End Sub)
            ' t_evm_termin still holds the seed's five dates.
            Assert.Equal(5L, Plugin.Scalar("select count(*) from t_evm_termin"))
            ' The second course still shows only its one date in the tree.
            Assert.Equal(1, p.Main.trvSchulung.Nodes(0).Nodes(1).Nodes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub EditsCopiesAndDeletesDate()
        Using p As New Plugin
            p.SelectNode(1, 0)
            Plugin.Modal(Sub() p.Main.cmdTerminEdit.PerformClick(),
                         Sub(f)
                             Dim d = CType(f, FTerminAdd)
                             d.tbSeminarort.Text = "Graz"
                             d.cmdSave.PerformClick()
                             d.cmdClose.PerformClick()
                         End Sub)
            ' The date node's text ends with the seminar place, so the edit shows in the tree at
            ' once.
            Assert.EndsWith(" / Graz", p.Main.trvSchulung.Nodes(0).Nodes(1).Nodes(0).Text)
            Plugin.Modal(Sub() p.Main.cmnTerminCopy.PerformClick())
            ' The copy keeps the course, description and edited place, giving two matching rows.
            Assert.Equal(2L, Plugin.Scalar("select count(*) from t_evm_termin where kursid=2 and terminbeschreibung='Grundschulung Frühjahr' and seminarort='Graz'"))
            ' Node (1, 1) is the copy, the one deleted next.
            p.SelectNode(1, 1)
            Plugin.Modal(Sub() p.Main.cmdTerminDel.PerformClick())
            ' Only one row with that description remains after deleting the copy.
            Assert.Equal(1L, Plugin.Scalar("select count(*) from t_evm_termin where terminbeschreibung='Grundschulung Frühjahr'"))
            Assert.Equal(1, p.Main.trvSchulung.Nodes(0).Nodes(1).Nodes.Count)
        End Using
    End Sub

End Class
