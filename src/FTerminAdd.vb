' A dialog that creates a new appointment for a course or edits an existing one, depending on the
' mode passed to the constructor. On load, the description combo is filled; in edit mode the
' fields are also filled from the stored row, the grid columns are built, the date and
' related-appointment grids are loaded and already linked appointments are ticked. Saving collects
' the ticked appointment IDs, then inserts or updates and records a PM event. A successful insert
' switches the form into edit mode. The close button hands back the result remembered from the
' last successful save.
Imports TORTERIO
Imports TORTERIO.XMLStructure
Imports TORTERIO.BLL
Imports TORTERIO.TORTERIO2DEngine.TORTERIOGraphObjects
Imports TORTERIO.TORTERIOCollections
Imports TORTERIO.Common
Imports TORTERIO.XMLStructure.RSP

Public Class FTerminAdd
    Private m_ds As TORTERIODataSource
    Private m_KursAutoid As Integer
    Private m_enumTerminStatus As EnumTerminStatus
    Private m_TerminAutoid As Integer
    Private m_UID As Integer
    Private m_Height As Integer
    ''' <summary>
    ''' Only the save handler sets this to OK, and nothing resets it, so the caller gets OK if any
    ''' save in this session succeeded, even when a later one failed.
    ''' </summary>
    Private m_DialogResult As DialogResult = Windows.Forms.DialogResult.Cancel 'Wird ins OK geändert, wenn speichern erfolgreich

    Public Property pTerminbez As String
    Public Property pTerminID As String

    ''' <summary>
    ''' Written after every save attempt that passes the description check, whether or not the
    ''' database call succeeded.
    ''' </summary>
    Public Property SelectedTerminIDs As String 'Termine die aufgefahrt werden

    Public Sub New(ByVal ds As TORTERIODataSource, ByVal KursAutoid As Integer,
                   ByVal Kursbeschreibung As String, ByVal enumTerminstatus As EnumTerminStatus, ByVal TerminAutoid As Integer)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        m_ds = ds
        m_KursAutoid = KursAutoid
        m_enumTerminStatus = enumTerminstatus
        m_TerminAutoid = TerminAutoid
        m_UID = DRARALIOSecurityProvider.CurrentUser.ID
        dgDatum.AutoGenerateColumns = False
        dgTermine.AutoGenerateColumns = False
        ' The designer height is kept as a fixed base, so LoadDatenDg sets an absolute height on
        ' each reload instead of growing the form cumulatively.
        m_Height = Height
    End Sub

    Private Sub FTerminAdd_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            LoadComboBeschreibung()
            ' In new mode only the combo is loaded: the grids get no columns or data here, and
            ' adding days is refused until the appointment is saved.
            If m_enumTerminStatus = EnumTerminStatus.Bearbeiten Then
                Text = "Termin bearbeiten"
                Dim myRow As DataRow = FMEventmanagement.GetTerminByTerminAutoid(m_ds, m_TerminAutoid)
                If myRow IsNot Nothing Then
                    cbBeschreibung.Text = myRow.Item("terminbeschreibung").ToString
                    tbSeminarort.Text = myRow.Item("seminarort").ToString
                    tbDauer.Value = myRow.Item("dauer").ToString
                    tbTeilnehmerMin.Value = myRow.Item("teilnehmermin")
                    tbTeilnehmerMax.Value = myRow.Item("teilnehmermax")
                    tbZeitangabe.Text = myRow.Item("zeitangabe").ToString
                    tbTrainer.Text = myRow.Item("trainer").ToString
                    dtpVon.Text = myRow.Item("terminVon")
                    dtpBis.Text = myRow.Item("terminBis")
                    tbBeschreibungKurz.Text = myRow.Item("Kurzbeschreibung").ToString

                    ' The checkbox is assigned only when the stored inaktiv value is non-null and
                    ' true, so a false or null value leaves it at its designer default.
                    If Not IsDBNull(myRow.Item("inaktiv")) _
                       AndAlso myRow.Item("inaktiv") <> False Then
                        chkAktiv.Checked = myRow.Item("inaktiv")
                    End If

                    'Termin Preis
                    If Not IsDBNull(myRow.Item("terminpreis")) Then
                        tbTerminPreis.Text = myRow.Item("terminpreis")
                    Else
                        If Not IsDBNull(myRow.Item("kurspreis")) Then
                            tbTerminPreis.Text = myRow.Item("kurspreis")
                        End If
                    End If

                    'Anmerkung
                    If Not IsDBNull(myRow.Item("Anmerkung")) Then
                        tbAnmerkung.Text = myRow.Item("Anmerkung")
                    End If
                End If
                ' The grids have AutoGenerateColumns off, so the columns must exist before the
                ' data is bound, or nothing would be shown.
                LoadStruktur()
                LoadDatenDg()
                LoadDatenDgTermin()

                'Bereits hinzugefügte Termine auswählen
                Dim stAddedDates As String = If(myRow Is Nothing, "", myRow.Item("AddedDates").ToString)
                If stAddedDates <> "" Then
                    Dim arr As String() = stAddedDates.Split(","c)

                    If arr.Length > 0 Then
                        Dim dtTerminZuv As DataTable = CType(dgTermine.DataSource, DataTable)

                        'Check =True setzen, wenn TerminID bereits hinzugefügt.
                        For Each ztRow As DataRow In dtTerminZuv.Rows
                            For Each stTerminID As String In arr
                                If ztRow.Item("TerminID").ToString = stTerminID Then
                                    ztRow.Item("Check") = True
                                    ' One match is enough for a row, so the inner loop stops and
                                    ' the next row is checked.
                                    Exit For
                                End If
                            Next
                        Next
                        ' Accepting the changes makes the programmatic ticks the table's baseline,
                        ' so they are not left as pending row edits.
                        dtTerminZuv.AcceptChanges()
                        dgTermine.DataSource = dtTerminZuv
                    End If
                End If

            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(FTerminAdd), "Fehler beim Laden " & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadComboBeschreibung()
        Try
            ' An empty row is added so the combo can show a blank entry; DisplayMember and
            ' ValueMember are both the description, so the typed or chosen text is what gets
            ' saved.
            Dim dtable As DataTable = FMEventmanagement.GetTermineByKursID(m_ds, 0, False, -1, False, False)
            FMCommon.InsertLeerzeileToDatatable(dtable, "terminbeschreibung", "terminbeschreibung", "")

            cbBeschreibung.DisplayMember = "terminbeschreibung"
            cbBeschreibung.ValueMember = "terminbeschreibung"
            cbBeschreibung.DataSource = dtable
        Catch ex As Exception
            LogHandler.ShowError(GetType(FTerminAdd), "Fehler beim Befüllen der Combobox " & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadStruktur()
        Try
            ' These columns bind to datumausgabe, Check and Terminbeschreibung, so the tables from
            ' GetDatumTerminZuw and GetTermine must supply those column names.
            FMCommon.AddTextboxColumnToDG(dgDatum, "colDatum", "Datum", "datumausgabe", 10, 100, DataGridViewAutoSizeColumnsMode.Fill,
                                          True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)

            'Add Checkbox
            FMCommon.AddCheckboxColumnToDG(dgTermine, "colCheck", "",
                                           "Check", 30, DataGridViewAutoSizeColumnsMode.None, False, True, False)

            FMCommon.AddTextboxColumnToDG(dgTermine, "colTermin", "Terminbeschreibung",
                                          "Terminbeschreibung", 10, 100, DataGridViewAutoSizeColumnsMode.Fill,
                                          True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
        Catch ex As Exception
            LogHandler.ShowError(GetType(FTerminAdd), "Fehler beim Anlegen der Struktur " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadDatenDg()
        Try
            Dim dt As DataTable = FMEventmanagement.GetDatumTerminZuw(m_ds, m_KursAutoid, m_TerminAutoid)
            dgDatum.DataSource = dt

            'Rowheight setzen
            If dt.Rows.Count > 0 Then
                ' Row 6 of the layout panel grows by 25 pixels per date plus 25 for the header;
                ' e.g. 3 dates give a 100-pixel row and a form 75 pixels taller than its base,
                ' while no dates give a 30-pixel row and the base height.
                TableLayoutPanel1.RowStyles(6).Height = 25 + (dt.Rows.Count * 25)
                Height = m_Height + (dt.Rows.Count * 25)
            Else
                TableLayoutPanel1.RowStyles(6).Height = 30
                Height = m_Height
            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(FTerminAdd), "Fehler beim Laden der Datum-Daten(Tabelle) " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadDatenDgTermin()
        Try
            ' This table must also contain a Check column and a TerminID column, because the load
            ' and save code read both.
            Dim dt As DataTable = FMEventmanagement.GetTermine(m_ds, m_KursAutoid, m_TerminAutoid)
            dgTermine.DataSource = dt
        Catch ex As Exception
            LogHandler.ShowError(GetType(FTerminAdd), "Fehler beim Laden der Termin-Daten(Tabelle) " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            Dim NeueTerminAutoid As Integer = 0
            ' A blank description stops the save with a message, and no fields are written.
            If cbBeschreibung.Text <> String.Empty Then
                Dim dPreis As Double = 0
                ' A non-numeric price is saved as 0 without a warning; CDbl parses using the
                ' current culture.
                If tbTerminPreis.Text <> String.Empty Then
                    If IsNumeric(tbTerminPreis.Text) Then
                        dPreis = CDbl(tbTerminPreis.Text)
                    End If
                End If

                'Zusätzliche Termine auslesen, wenn Check=True
                Dim stTerminIDs As String = ""
                Dim dtTermine As DataTable = CType(dgTermine.DataSource, DataTable)
                If dtTermine IsNot Nothing Then
                    For Each dtrow As DataRow In dtTermine.Rows
                        ' Every ticked row adds its TerminID plus a comma, and the trailing comma
                        ' is then trimmed; e.g. rows 4 and 9 ticked give "4,9", and none ticked
                        ' gives an empty string.
                        If CBool(dtrow.Item("check")) = True Then
                            stTerminIDs &= dtrow.Item("TerminID") & ","
                        End If
                    Next
                    stTerminIDs = stTerminIDs.TrimEnd(","c)
                End If

                If m_enumTerminStatus = EnumTerminStatus.Neu Then
                    ' The new appointment ID is read from NeueTerminAutoid after the call.
                    ' Seminarort and Zeitangabe are passed in a different order here than in the
                    ' update call, so match each call to its own signature.
                    If FMEventmanagement.InsertTermin(m_ds, m_KursAutoid, cbBeschreibung.Text, dtpVon.Value, dtpBis.Value,
                                                      CInt(tbDauer.Value), CInt(tbTeilnehmerMin.Value),
                                                      CInt(tbTeilnehmerMax.Value), tbSeminarort.Text,
                                                      tbZeitangabe.Text, NeueTerminAutoid, chkAktiv.Checked,
                                                      tbTrainer.Text, dPreis,
                                                      tbAnmerkung.Text, tbBeschreibungKurz.Text, stTerminIDs) Then

                        MsgBox("Termin erfolgreich angelegt.", MsgBoxStyle.Information)
                        'Rückgabewerte setzen
                        pTerminbez = cbBeschreibung.Text
                        ' The Integer ID is converted implicitly to the String property.
                        pTerminID = NeueTerminAutoid

                        'Termin auf Bearbeiten-Status stellen
                        m_TerminAutoid = CInt(pTerminID)
                        ' Switching to edit mode makes a second click on Save update this record
                        ' instead of inserting a duplicate, and it also unlocks adding days.
                        m_enumTerminStatus = EnumTerminStatus.Bearbeiten

                        'add action record to PM database
                        TORTERIO.PM.Runtime.ClientInterface.PMClient.CreateEventAbortExsisting(m_ds,
                            "Eventmanagement", "Termin", CStr(m_TerminAutoid), Nothing, DRARALIOSecurityProvider.CurrentUser.ID)

                        ' Only the column setup runs after an insert; the date and appointment
                        ' grids are not reloaded here.
                        LoadStruktur()

                        m_DialogResult = Windows.Forms.DialogResult.OK
                    End If
                ElseIf m_enumTerminStatus = EnumTerminStatus.Bearbeiten Then
                    ' The user ID passed here was captured once, in the constructor.
                    If FMEventmanagement.UpdateTerminByTerminAutoid(m_ds, m_TerminAutoid, cbBeschreibung.Text, dtpVon.Value, dtpBis.Value,
                                                                    CInt(tbDauer.Value), CInt(tbTeilnehmerMin.Value),
                                                                    CInt(tbTeilnehmerMax.Value), tbZeitangabe.Text,
                                                                    tbSeminarort.Text, m_UID, chkAktiv.Checked, tbTrainer.Text,
                                                                    dPreis, tbAnmerkung.Text, tbBeschreibungKurz.Text, stTerminIDs) Then

                        pTerminbez = cbBeschreibung.Text
                        pTerminID = m_TerminAutoid

                        'add action record to PM database
                        TORTERIO.PM.Runtime.ClientInterface.PMClient.CreateEventAbortExsisting(m_ds,
                            "Eventmanagement", "Termin", CStr(m_TerminAutoid), Nothing, DRARALIOSecurityProvider.CurrentUser.ID)

                        m_DialogResult = Windows.Forms.DialogResult.OK
                    End If
                End If

                SelectedTerminIDs = stTerminIDs
            Else
                MsgBox("Beschreibung muss ausgefüllt werden. ", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(FTerminAdd), "Fehler beim Hinzfügen des Termins " & ex.Message, ex)
        End Try

    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' Returns the remembered result instead of the Cancel the form would otherwise give when
        ' closed.
        DialogResult = m_DialogResult
        Close()
    End Sub

    Private Sub cmdAddTage_Click(sender As Object, e As EventArgs) Handles cmdAddTage.Click
        Try
            If m_enumTerminStatus = EnumTerminStatus.Bearbeiten Then
                ' Dates can only be attached to an appointment that has an ID, which is why this
                ' is allowed only in edit mode.
                Dim f As New FAddDatum(m_ds, m_KursAutoid, m_TerminAutoid)
                f.StartPosition = FormStartPosition.CenterParent
                f.Icon = Icon.FromHandle(My.Resources.PlugInIcon.GetHicon)
                f.ShowDialog()
                ' Only an OK from the child dialog reloads the dates, which also resizes the form
                ' to the new row count.
                If f.DialogResult = DialogResult.OK Then
                    LoadDatenDg()
                End If
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' explicitly here.
                f.Dispose()
            ElseIf m_enumTerminStatus = EnumTerminStatus.Neu Then
                MsgBox("Termin Bitte zuerst speichern", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(FTerminAdd), "Fehler beim Anlegen " & vbCrLf & ex.Message, ex)
        End Try

    End Sub

    Private Sub dtpVon_ValueChanged(sender As Object, e As EventArgs) Handles dtpVon.ValueChanged
        Try
            ' The end date is set only for new appointments. Filling dtpVon in edit mode during
            ' load also raises this event, but the stored end date is left untouched.
            If m_enumTerminStatus = EnumTerminStatus.Neu Then
                Dim dt As Date = dtpVon.Value
                Dim weekday As Integer = dt.DayOfWeek
                ' DayOfWeek counts Sunday as 0 and Friday as 5, so this moves the end date to the
                ' next Friday from the start date on. For example, a Wednesday start (3) gets two
                ' days added, a Sunday start (0) gets five and a Saturday start (6) gets six.
                dtpBis.Value = dt.AddDays((5 - weekday + 7) Mod 7)
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(FTerminAdd), "Fehler beim Setzen des Bis Datum " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    Private Sub Seminarort_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' Takes the current selection from EVMMain; when nothing is selected, a message is shown
        ' instead of changing the field. Unlike the other handlers, this one has no Try block, so
        ' an exception is not reported through LogHandler.
        Dim slist As TORTERIOHashArrayList = CType(EVMMain.SelElements, TORTERIOHashArrayList)
        If slist IsNot Nothing Then
            Dim stRaum As String = "" 'Für seminarOrt-Vorgabe
            For Each canvasItem As TORTERIOGBase In slist
                ' Only selected items with GewerkID 49 contribute; each is looked up in QRR_RAUM
                ' by its RKVId.
                If canvasItem.GewerkID = 49 Then
                    Dim dr As DataRow = FMCommon.GetQRR_xxxByRKVID(m_ds, "QRR_RAUM", canvasItem.RKVId)
                    ' The entries are joined with no separator, so two matching items produce one
                    ' run-together text.
                    stRaum &= dr.Item("nutzung").ToString & " (TUERSNR:" & dr.Item("tuersnr").ToString & ")"
                End If
            Next

            ' Overwrites the field, leaving it empty when no selected item matched.
            tbSeminarort.Text = stRaum

        Else
            MsgBox("Kein Element ausgewählt", MsgBoxStyle.Information)
        End If
    End Sub
End Class
