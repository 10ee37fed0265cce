Imports TORTERIO.BLL
Imports TORTERIO.XMLStructure
Imports TORTERIO
Imports TORTERIO.PlugInLib

''' <summary>
''' Calendar of the courses' dates: days with a date are bold, the list shows the dates of the
''' selected day.
''' </summary>
Public Class Calendaransicht
    Inherits System.Windows.Forms.Form

    Friend WithEvents calTermine As New MonthCalendar With {.Dock = DockStyle.Top, .CalendarDimensions = New Size(3, 1), .MaxSelectionCount = 1}
    Friend WithEvents lstTermine As New ListBox With {.Dock = DockStyle.Fill}
    Dim m_ds As TORTERIODataSource
    Dim m_dt As New DataTable

    Public Sub New(ds As TORTERIODataSource, pluginmanager As PlugInManager)
        m_ds = ds
        ClientSize = New Size(720, 420)
        ' The list is added before the calendar so the Top-docked calendar takes its space first
        ' and the Fill list gets the rest; swapping the two lets the list lie under the calendar.
        Controls.Add(lstTermine)
        Controls.Add(calTermine)
        Try
            ' Course id 0 reads the dates of all courses, inactive ones included.
            m_dt = FMEventmanagement.GetTermineByKursID(m_ds, 0, True, -1, False, False)
            For Each dr As DataRow In m_dt.Rows
                Dim d As Date = CDate(dr("terminvon")).Date
                ' A do-loop bolds the start day even when terminbis is earlier. A date from the
                ' 3rd to the 5th bolds three days.
                Do
                    calTermine.AddBoldedDate(d)
                    d = d.AddDays(1)
                Loop While d <= CDate(dr("terminbis")).Date
            Next
            ' AddBoldedDate alone does not redraw, so this call shows the bolded days.
            calTermine.UpdateBoldedDates()
            ' No DateChanged fires at start-up, so the handler is called directly to fill the list
            ' for the preselected day.
            calTermine_DateChanged(calTermine, New DateRangeEventArgs(calTermine.SelectionStart, calTermine.SelectionEnd))
        Catch ex As Exception
            LogHandler.ShowError(GetType(Calendaransicht), "Fehler beim Laden der Termine " + vbNewLine + ex.Message, ex)
        End Try
    End Sub

    Private Sub calTermine_DateChanged(sender As Object, e As DateRangeEventArgs) Handles calTermine.DateChanged
        lstTermine.Items.Clear()
        For Each dr As DataRow In m_dt.Rows
            ' Only the date parts are compared, so a multi-day date is listed on each of its days.
            If CDate(dr("terminvon")).Date <= e.Start.Date AndAlso CDate(dr("terminbis")).Date >= e.Start.Date Then
                lstTermine.Items.Add(dr("KursLangbezeichnung") & ": " & dr("terminbeschreibung") & " / " & FMCommon.DateToString(dr("terminvon")) & " - " & FMCommon.DateToString(dr("terminbis")) & " / " & dr("seminarort"))
            End If
        Next
    End Sub
End Class
