' Edits the sessions of one date of an event and, in the participant area, assigns checked
' participants to dates and hotels. The session grid is bound to a DataTable. Selecting a row
' copies its values into the editor fields, and leaving a row copies the fields back, so the grid
' and the editor act as one record with two views. m_AllowRowLeaveEvent is shared by these
' handlers and switched off while fields are filled or rows are deleted, so that nothing is
' written back at the wrong moment. Save walks the row states and sends new and changed rows to
' InsertUpdateSession, then accepts them. The participant grid gets one extra column per imported
' date, and a context menu built per course date and per hotel sends the checked rows to the data
' layer.
Imports TORTERIO
Imports TORTERIO.BLL.FMEventmanagement
Imports TORTERIO.BLL.FMCommon
Imports TORTERIO.XMLStructure
Imports System.Windows.Forms
Imports TORTERIO.HtmlToRtf
Imports TORTERIO.PlugInLib
Imports TORTERIO.XMLStructure.Nodes
Imports Secure.Interface
Imports TORTERIO.DataClasses
Imports TORTERIO.ADGV

Partial Public Class EVMMain
    Inherits TORTERIO.PlugInLib.AbstractPlugInUC

#Region "Sessions"

    ''' <summary>
    ''' Adds a blank row only while a date is chosen in cbTerminTag. The row's state is Added, so
    ''' the next Save inserts it rather than updating it.
    ''' </summary>
    Private Sub BtnSessionAdd_Click(sender As Object, e As EventArgs) Handles btnSessionAdd.Click
        Dim dt As DataTable
        If Me.cbTerminTag.Items.Count > 0 AndAlso Me.cbTerminTag.SelectedValue.ToString <> String.Empty Then
            dt = dgSession.DataSource
            If dt IsNot Nothing Then
                dt.Rows.Add()
                ' Assigns the same table back to the grid, which is already its data source.
                dgSession.DataSource = dt
            End If
        End If
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Copies the editor fields into the selected row first, so edits made without leaving the
        ' row are still in the table when the row states are read.
        DgSession_RowLeave(Nothing, Nothing)
        Dim dt As DataTable = dgSession.DataSource
        ' Before a date's sessions are loaded there is nothing to save.
        If dt Is Nothing Then Exit Sub
        ' Added rows are inserted (flag True) and Modified rows are updated (flag False). Deleted
        ' and Unchanged rows are skipped, because deleting already happens in
        ' DgSession_CellContentClick.
        For Each dr As DataRow In dt.Rows
            If dr.RowState = DataRowState.Added Then
                InsertUpdateSession(m_ds, dr, m_terminid, True)
            ElseIf dr.RowState = DataRowState.Modified Then
                InsertUpdateSession(m_ds, dr, m_terminid, False)
            End If
        Next
        MsgBox("Speichern war erfolgreich!", MsgBoxStyle.Information)
        ' Marks every row Unchanged after the loop, so a second Save does not send the same rows
        ' again.
        dt.AcceptChanges()
    End Sub
    Private Sub DgSession_SelectionChanged(sender As Object, e As EventArgs) Handles dgSession.SelectionChanged
        Dim rows As DataGridViewSelectedRowCollection
        ' Keeps DgSession_RowLeave from copying half-loaded editor fields into a row while they
        ' are being filled here.
        m_AllowRowLeaveEvent = False
        rows = dgSession.SelectedRows
        If rows IsNot Nothing AndAlso rows.Count > 0 Then
            ' With several selected rows, the fields end up showing the last row visited.
            For Each row As DataGridViewRow In rows
                Me.tbSessionName.Text = row.DataBoundItem("Name").ToString
                Me.tbSessionKategorien.Text = row.DataBoundItem("Kategorien").ToString
                Me.tbSessionKategorienZus.Text = row.DataBoundItem("ZusKategorien").ToString
                Me.tbSessionBeschreibung.Text = row.DataBoundItem("Beschreibung").ToString
                Me.tbSessionOrt.Text = row.DataBoundItem("Ort").ToString
                ' A database null in the limits shows as 0, and DgSession_RowLeave later writes
                ' that 0 back.
                If Not IsDBNull(row.DataBoundItem("MaxTeilnehmer")) Then
                    NumMaxTeilnehmer.Value = CDec(row.DataBoundItem("MaxTeilnehmer"))
                Else
                    NumMaxTeilnehmer.Value = 0
                End If
                If Not IsDBNull(row.DataBoundItem("MaxTeilnehmerPassiv")) Then
                    NumMaxTeilnehmerPassiv.Value = CDec(row.DataBoundItem("MaxTeilnehmerPassiv"))
                Else
                    NumMaxTeilnehmerPassiv.Value = 0
                End If
                ' A null Vortragender_PNR is what marks an external speaker. The checkbox and the
                ' free text are filled and the internal speaker fields are emptied, which mirrors
                ' how DgSession_RowLeave writes the two cases.
                If IsDBNull(row.DataBoundItem("Vortragender_PNR")) Then
                    Me.cbExternerVortragender.CheckState = CheckState.Checked
                    Me.tbExternerVortragender.Text = row.DataBoundItem("Vortragender_Text").ToString
                    Me.tbSessionVortragender.Text = ""
                    Me.tbSessionVortragender.Tag = ""
                Else
                    Me.cbExternerVortragender.CheckState = CheckState.Unchecked
                    Me.tbSessionVortragender.Text = row.DataBoundItem("Vortragender").ToString
                    ' The Tag carries the person number(s); DgSession_RowLeave stores it in
                    ' Vortragender_PNR.
                    Me.tbSessionVortragender.Tag = row.DataBoundItem("Vortragender_PNR").ToString
                    Me.tbExternerVortragender.Text = ""
                    Me.tbExternerVortragender.Tag = ""
                End If
                Me.cbTime.SelectedValue = row.DataBoundItem("SessionTimeId")
            Next
        End If
        m_AllowRowLeaveEvent = True
    End Sub
    ''' <summary>
    ''' Only for internal speakers. The selector starts from the person numbers in the Tag, and on
    ''' OK the Tag and the Text are replaced with the chosen PNRs and names. One dialog opens per
    ''' selected row.
    ''' </summary>
    Private Sub BtpsVortragender_Click(sender As Object, e As EventArgs) Handles btpsVortragender.Click
        Dim rows As DataGridViewSelectedRowCollection
        If Not m_IstExternerVortragender Then
            rows = dgSession.SelectedRows
            If rows IsNot Nothing AndAlso rows.Count > 0 Then
                For Each row As DataGridViewRow In rows
                    Dim selector As New TORTERIO.BLL.Persons.PersonSelector(Me.tbSessionVortragender.Tag, 4, m_ds, TORTERIO.BLL.Persons.PersonSelector.FormContent.VO, TORTERIO.BLL.Persons.PersonSelector.FormInitialState.Normal, TORTERIO.BLL.Persons.PersonSelector.ExternalActions.Edit, Nothing)
                    If selector.ShowSelector(Me) = DialogResult.OK Then
                        Me.tbSessionVortragender.Tag = selector.PNRs
                        Me.tbSessionVortragender.Text = selector.Names
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub CbExternerVortragender_CheckedChanged(sender As Object, e As EventArgs) Handles cbExternerVortragender.CheckedChanged
        If Me.cbExternerVortragender.Checked Then
            m_IstExternerVortragender = True
            Me.btpsVortragender.Enabled = False
        Else
            m_IstExternerVortragender = False
            Me.btpsVortragender.Enabled = True
        End If
        ' Assigns the CheckState enum to a Boolean: Unchecked (0) gives False, and Checked (1) or
        ' Indeterminate (2) gives True.
        Me.tbExternerVortragender.Enabled = Me.cbExternerVortragender.CheckState
    End Sub

    Private Sub CbTerminTag_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbTerminTag.SelectedValueChanged
        Dim dt As DataTable

        dt = dgSession.DataSource
        If dt IsNot Nothing Then
            ' Drops every unsaved change of the previous date, including added rows, before the
            ' new date's sessions replace them.
            dt.RejectChanges()
        End If
        ' A date is loaded only when SelectedValue is an Integer.
        If Me.cbTerminTag.Items.Count > 0 AndAlso Me.cbTerminTag.SelectedValue IsNot Nothing AndAlso TypeOf Me.cbTerminTag.SelectedValue Is Integer Then
            ' The time list is loaded first, so cbTime already holds this date's times when the
            ' session rows are loaded and selected.
            LoadDatenComboSessionTime(CInt(Me.cbTerminTag.SelectedValue))
            LoadDatenSessionEdit(m_ds, m_terminid, CInt(Me.cbTerminTag.SelectedValue))
        End If
    End Sub
    Private Sub DgSession_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgSession.CellContentClick
        Dim dr As DataRowView
        Try
            m_AllowRowLeaveEvent = False
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                ' Grid rows are bound to DataRowView items of the session table.
                dr = DirectCast(dgSession.Rows(e.RowIndex).DataBoundItem, DataRowView)
                If dgSession.Columns(e.ColumnIndex).Name = "colSessionDelete" Then
                    If MsgBox("Wollen Sie den Eintrag wirklich löschen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                        ' While the row goes, Mono's grid raises SelectionChanged on a shifted or empty
                        ' row; the editor is filled from the selected row once it is gone.
                        RemoveHandler dgSession.SelectionChanged, AddressOf DgSession_SelectionChanged
                        ' A row with a SessionId exists in the database. It is deleted there, then
                        ' Delete plus AcceptChanges removes it from the table so Save does not
                        ' meet it as Deleted. A new row without an id only needs Delete, which
                        ' drops an Added row outright.
                        If dr("SessionId").ToString <> "" Then
                            DeleteSession(m_ds, CInt(dr("SessionId")))
                            dr.Delete()
                            dr.Row.AcceptChanges()
                        Else
                            dr.Delete()
                        End If
                        AddHandler dgSession.SelectionChanged, AddressOf DgSession_SelectionChanged
                        ' Fills the editor from whatever row is selected after the removal, now
                        ' that the handler is attached again.
                        DgSession_SelectionChanged(Nothing, Nothing)
                    End If
                ElseIf dgSession.Columns(e.ColumnIndex).Name = "colSessionVerschieben" Then

                End If
            End If
            m_AllowRowLeaveEvent = True
        Catch ex As Exception
            ' Row leave and selection are handled again, whichever line failed (removing first
            ' keeps the selection handler from being added twice).
            m_AllowRowLeaveEvent = True
            RemoveHandler dgSession.SelectionChanged, AddressOf DgSession_SelectionChanged
            AddHandler dgSession.SelectionChanged, AddressOf DgSession_SelectionChanged
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Löschen einer Session " & vbNewLine & ex.Message, ex)
        End Try
    End Sub
    Private Sub BtnSessionZeitenEdit_Click(sender As Object, e As EventArgs) Handles btnSessionZeitenEdit.Click
        Dim FZeiten As SessionZeitenEdit

        If Me.cbTerminTag.Items.Count > 0 AndAlso Me.cbTerminTag.SelectedValue IsNot Nothing AndAlso TypeOf Me.cbTerminTag.SelectedValue Is Integer Then
            ' Passes the date id and the date's "Datum" text to the times editor.
            FZeiten = New SessionZeitenEdit(m_ds, CInt(Me.cbTerminTag.SelectedValue), CStr(Me.cbTerminTag.SelectedItem("Datum")))
            FZeiten.ShowDialog()
        End If
    End Sub
    Private Sub BtnKategorienEdit_Click(sender As Object, e As EventArgs) Handles btnKategorienEdit.Click
        ' True opens the editor for the main categories, with the current text as the
        ' preselection. Only a Yes result replaces the text.
        Dim frmEdit As New FKategorienEdit(m_ds, True, Me.tbSessionKategorien.Text)
        If frmEdit.ShowDialog() = DialogResult.Yes Then
            Me.tbSessionKategorien.Text = frmEdit.NewSelectedValues.ToString
        End If
    End Sub
    Private Sub BtnKategorienZusEdit_Click(sender As Object, e As EventArgs) Handles btnKategorienZusEdit.Click
        ' Same as the main categories, but False selects the additional categories.
        Dim frmEdit As New FKategorienEdit(m_ds, False, Me.tbSessionKategorienZus.Text)
        If frmEdit.ShowDialog() = DialogResult.Yes Then
            Me.tbSessionKategorienZus.Text = frmEdit.NewSelectedValues.ToString
        End If
    End Sub
    ''' <summary>
    ''' Writes the editor back into every selected row. BtnSave_Click also calls it directly with
    ''' Nothing arguments, and the flag stops it while fields are being loaded or a row is deleted.
    ''' </summary>
    Private Sub DgSession_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dgSession.RowLeave
        If m_AllowRowLeaveEvent Then
            For Each row As DataGridViewRow In Me.dgSession.SelectedRows
                Try
                    With DirectCast(row.DataBoundItem, DataRowView)
                        .Item("Name") = Me.tbSessionName.Text
                        .Item("Kategorien") = Me.tbSessionKategorien.Text
                        .Item("ZusKategorien") = Me.tbSessionKategorienZus.Text
                        .Item("Beschreibung") = Me.tbSessionBeschreibung.Text
                        .Item("MaxTeilnehmer") = Me.NumMaxTeilnehmer.Value
                        .Item("MaxTeilnehmerPassiv") = Me.NumMaxTeilnehmerPassiv.Value
                        .Item("Ort") = Me.tbSessionOrt.Text
                        ' For an external speaker the free text goes to both Vortragender and
                        ' Vortragender_Text, and the PNR is nulled. For an internal one the PNR
                        ' comes from the Tag and the text column is nulled.
                        ' DgSession_SelectionChanged reads these cases back by the PNR alone.
                        If Me.cbExternerVortragender.Checked Then
                            .Item("isVortragenderExtern") = True
                            .Item("Vortragender") = Me.tbExternerVortragender.Text
                            .Item("Vortragender_PNR") = DBNull.Value
                            .Item("Vortragender_Text") = Me.tbExternerVortragender.Text
                        Else
                            .Item("isVortragenderExtern") = False
                            .Item("Vortragender") = Me.tbSessionVortragender.Text
                            .Item("Vortragender_PNR") = Me.tbSessionVortragender.Tag
                            .Item("Vortragender_Text") = DBNull.Value
                        End If
                        ' The time is overwritten only when a positive id is selected; otherwise
                        ' the row keeps its SessionTimeId and Zeit.
                        If Me.cbTime.SelectedValue > 0 Then
                            .Item("SessionTimeId") = Me.cbTime.SelectedValue
                            .Item("Zeit") = Me.cbTime.SelectedItem("Zeit")
                        End If
                        ' Ends an edit the binding holds open on the row (Mono's does on the first row), so the row counts as Modified.
                        .EndEdit()
                    End With
                Catch ex As Exception
                    ' A failing row is logged and the loop carries on with the next selected row.
                    LogHandler.ShowError(GetType(EVMMain), "Fehler beim Verlassen der Zeile " & vbNewLine & ex.Message, ex)
                End Try
            Next
        End If
    End Sub
#End Region

#Region "Zuweisen"
    ''' <summary>
    ''' Rebuilds the participant grid's columns: first the standard participant columns, then one
    ''' text column per id in the comma-separated list. For example, "12,15" adds colIdent12 and
    ''' colIdent15, bound to Ident12 and Ident15, with the date's short description plus "_Name" as
    ''' header. A non-numeric id throws, and the exception is logged.
    ''' </summary>
    Private Sub LoadStrukturWithImports(ByVal CurrentTerminId As Integer, ByVal IdsToImport As String)
        Try
            Me.dgAnzeige.Columns.Clear()
            LoadStrukturTeilnehmer()
            For Each Terminid As String In IdsToImport.Split(",")
                Dim Tagname As Object
                Tagname = GetTerminKurzbeschreibung(m_ds, Integer.Parse(Terminid))
                AddTextboxColumnToDG(Me.dgAnzeige, "colIdent" & Terminid, Tagname & "_Name", "Ident" & Terminid, 30, 210, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            Next
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler mein Laden der Struktur mit Importierten Terminen " & vbNewLine & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the current date's participants, then fills each Ident&lt;id&gt; column with the names
    ''' found for that row in the imported date. This runs one LoadDatenTeilnehmerImport call per
    ''' row and per imported date.
    ''' </summary>
    Private Sub LoadDatenWithImports(ByVal CurrentTerminId As Integer, ByVal ImportTermine As String)
        Try
            Dim dt As DataTable
            LoadDatenTeilnehmer(CurrentTerminId)
            dt = DirectCast(Me.dgAnzeige.DataSource, DataTable)
            For Each dr As DataRow In dt.Rows
                For Each Terminid As String In ImportTermine.Split(",")
                    ' The column is created while the first row is processed, before any row
                    ' writes into it.
                    If Not dt.Columns.Contains("Ident" & Terminid) Then
                        dt.Columns.Add("Ident" & Terminid)
                    End If

                    'Importierte Termine 
                    Dim BegleitpersonPNR As String
                    BegleitpersonPNR = dr.Item("BegleitpersonPNR").ToString
                    ' An empty companion list is passed as the two-character text '' instead of
                    ' nothing. A list like "101;102;" becomes "101,102".
                    If BegleitpersonPNR = String.Empty Then
                        BegleitpersonPNR = "''"
                    Else
                        BegleitpersonPNR = BegleitpersonPNR.Replace(";", ",")
                        BegleitpersonPNR = BegleitpersonPNR.TrimEnd(",")
                    End If
                    Dim dtimport As DataTable = LoadDatenTeilnehmerImport(Integer.Parse(Terminid), BegleitpersonPNR)
                    Dim value As String = ""
                    ' Names are joined with commas and the trailing comma is trimmed; no match
                    ' leaves the cell as an empty string.
                    For Each rip As DataRow In dtimport.Rows
                        value &= rip.Item("Name") & ","
                    Next
                    dr.Item("Ident" & Terminid) = value.TrimEnd(",")
                Next
            Next
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler mein Laden der Daten mit Importierten Terminen " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

#Region "Hotele"
    ''' <summary>
    ''' Shows per hotel how many rooms are occupied against how many people are booked. The first
    ''' pass creates an empty list for each non-empty hotel name, so the second pass can index it
    ''' without a check.
    ''' </summary>
    Private Sub LoadHotelZimmer(ByVal kursid As Integer)
        Dim dt As DataTable = LoadDatenHotelZimmer(m_ds, kursid)
        Dim ZimmerProHotel As New Dictionary(Of String, Generic.List(Of String))
        Dim PNRsDict As New Dictionary(Of String, String)
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                If Not IsDBNull(dr.Item("HotelName")) AndAlso dr.Item("HotelName").ToString <> "" Then
                    If Not ZimmerProHotel.ContainsKey(CType(dr.Item("HotelName"), String)) Then
                        ZimmerProHotel.Add(CType(dr.Item("HotelName"), String), New Generic.List(Of String))
                    End If
                End If
            Next

            For Each dr As DataRow In dt.Rows
                If Not IsDBNull(dr.Item("HotelName")) AndAlso dr.Item("HotelName").ToString <> "" Then
                    ' A person without a companion counts once. A person with a companion counts
                    ' only if neither they nor the companion is listed yet. For example, if A has
                    ' companion B and B has companion A in hotel X, A is added, B is skipped, and
                    ' the label reads "X: (1/2)".
                    If dr.Item("HotelBegleitungPNR").ToString = "" Then
                        If Not ZimmerProHotel(CType(dr.Item("HotelName"), String)).Contains(CType(dr.Item("PNR"), String)) Then
                            ZimmerProHotel(CType(dr.Item("HotelName"), String)).Add(CType(dr.Item("PNR"), String))
                        End If
                    Else
                        If Not ZimmerProHotel(CType(dr.Item("HotelName"), String)).Contains(CType(dr.Item("PNR"), String)) AndAlso Not ZimmerProHotel(CType(dr.Item("HotelName"), String)).Contains(CType(dr.Item("HotelBegleitungPNR"), String)) Then
                            ZimmerProHotel(CType(dr.Item("HotelName"), String)).Add(CType(dr.Item("PNR"), String))
                        End If
                    End If
                End If
            Next

        End If
        Dim sHotelZimmer As String = ""
        For Each kv As KeyValuePair(Of String, Generic.List(Of String)) In ZimmerProHotel
            Dim drZimmer() As DataRow
            ' The divisor is the number of rows with that hotel name. Single quotes are doubled so
            ' the name stays one literal inside the filter expression.
            drZimmer = dt.Select("Hotelname = '" & kv.Key.Replace("'", "''") & "'")
            sHotelZimmer = sHotelZimmer & kv.Key & ": (" & kv.Value.Count & "/" & drZimmer.Length & ")  "
        Next
        sHotelZimmer = sHotelZimmer.TrimEnd()
        Me.lbHotelZimmerbelegt.Text = sHotelZimmer
    End Sub
#End Region

    Private Sub LoadContextMenu()
        Try
            ' One item per date of the course (m_kursid) and one per hotel; the item's Tag
            ' carries the id that AddPersonToTermin, AddBegleitpersontoTermin and AddPersonenToHotel read.
            AddPersonTermin.DropDownItems.Clear()
            ' Each date gets two separate items, because a ToolStripMenuItem can belong to only
            ' one drop-down at a time.
            AddBegleitpersonTermin.DropDownItems.Clear()
            AddPersonenUnterkunft.DropDownItems.Clear()
            ' The state of the active-dates checkbox is passed into the date query.
            For Each dr As DataRow In GetTermineByKursID(m_ds, m_kursid, chkAktivTermin.Checked, -1, False, False).Rows
                Dim sText As String = dr("terminbeschreibung") & " / " & DateToString(dr("terminvon")) & " / " & dr("seminarort")
                Dim miPerson As New ToolStripMenuItem(sText) With {.Tag = dr("autoid")}
                Dim miBegleitung As New ToolStripMenuItem(sText) With {.Tag = dr("autoid")}
                AddHandler miPerson.Click, AddressOf AddPersonToTermin
                AddHandler miBegleitung.Click, AddressOf AddBegleitpersontoTermin
                AddPersonTermin.DropDownItems.Add(miPerson)
                AddBegleitpersonTermin.DropDownItems.Add(miBegleitung)
            Next
            For Each dr As DataRow In LoadHotelCombo(m_ds).Rows
                Dim miHotel As New ToolStripMenuItem(dr("Name").ToString) With {.Tag = dr("LiegID")}
                AddHandler miHotel.Click, AddressOf AddPersonenToHotel
                AddPersonenUnterkunft.DropDownItems.Add(miHotel)
            Next
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Laden des Kontextmenüs " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

#End Region


#Region "PersonHinzufügen"
    ''' <summary>
    ''' Inserts every row whose colCHK cell is True into the date from the item's Tag. The empty
    ''' text means no companion number is given.
    ''' </summary>
    Private Sub AddPersonToTermin(sender As Object, e As EventArgs)
        Try
            Dim terminid = CStr(CType(sender, ToolStripMenuItem).Tag)
            For Each rowteil As DataGridViewRow In Me.dgAnzeige.Rows
                If rowteil.Cells("colCHK").Value = True Then
                    Dim drv As DataRowView = DirectCast(rowteil.DataBoundItem, DataRowView)
                    InsertDataToTermin(m_ds, drv, Integer.Parse(terminid), "")
                End If
            Next
            MsgBox("Speichern war erfolgreich.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Zuweisen von Personen zu einen Termin. " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one entry per companion number of each checked row. The semicolon-separated list is
    ''' split, and the empty pieces, for example from a trailing ";", are skipped.
    ''' </summary>
    Private Sub AddBegleitpersontoTermin(sender As Object, e As EventArgs)
        Try
            Dim terminid = CType(sender, ToolStripMenuItem).Tag
            For Each rowteil As DataGridViewRow In Me.dgAnzeige.Rows
                If rowteil.Cells("colCHK").Value = True Then
                    Dim drv As DataRowView = DirectCast(rowteil.DataBoundItem, DataRowView)
                    Dim bpnrs As Object = drv.Item("BegleitpersonPNR").ToString.Split(";")
                    For Each bpnr As String In bpnrs
                        If bpnr <> "" Then
                            InsertDataToTermin(m_ds, drv, Integer.Parse(terminid), bpnr)
                        End If
                    Next
                End If
            Next
            MsgBox("Speichern war erfolgreich.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Zuweisen von Begleitpersonen zu einen Termin. " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the person numbers of the checked rows, plus their hotel companions, into one comma
    ''' list for a single UpdateHotelForPersonen call. For example, 101 with companion 102 and 103
    ''' alone give "101,102,103".
    ''' </summary>
    Private Sub AddPersonenToHotel(sender As Object, e As EventArgs)
        Try
            Dim hotelid = CType(sender, ToolStripMenuItem).Tag
            Dim PNRs As String = ""
            For Each rowteil As DataGridViewRow In Me.dgAnzeige.Rows
                If rowteil.Cells("colCHK").Value = True Then
                    Dim drv As DataRowView = DirectCast(rowteil.DataBoundItem, DataRowView)
                    PNRs &= drv.Item("PNR").ToString & ","
                    If drv.Item("HotelBegleitungPNR").ToString <> "" Then
                        PNRs &= drv.Item("HotelBegleitungPNR").ToString & ","
                    End If
                End If
            Next
            PNRs = PNRs.TrimEnd(",")
            UpdateHotelForPersonen(m_ds, CInt(hotelid), PNRs, m_terminid, m_kursid)

            MsgBox("Speichern war erfolgreich.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Zuweisen der Hotele zu Personen. " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

#End Region
End Class
