' A dialog for editing one participant row of a course: hotel, double occupancy with a room
' partner, companions, credit and several free-text and flag fields. The constructor first binds
' the hotel and room-partner combo boxes, then copies the row's values into the controls. The
' checkbox handlers enable or disable dependent controls through ChangeStateTextbox. Saving writes
' the controls back into the same DataRowView inside an edit, and hands it to
' BLL.FMEventmanagement.UpdateTeilnehmerInfos only when the credit check passes.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports TORTERIO
Public Class FEditTeilnehmer
    ''' <summary>
    ''' The room-partner table last bound by LoadHotelBegleitpersonen, blank first row included.
    ''' </summary>
    Private m_Begleitung As DataTable
    Private m_KursID As Integer
    Private m_Changes As Boolean = True
    Private m_ds As XMLStructure.TORTERIODataSource

    ''' <summary>
    ''' The row is edited in place, so saved changes are visible to whoever passed it in.
    ''' </summary>
    Private m_dr As DataRowView
    Private m_PNR As String
    ''' <summary>
    ''' Starts True so the TextChanged handler does nothing while the constructor fills the
    ''' controls; the constructor clears it as its last step.
    ''' </summary>
    Private m_IgnoreTextChange As Boolean = True

    Public Sub New(ds As XMLStructure.TORTERIODataSource, ByRef dr As DataRowView)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_ds = ds
        m_dr = dr
        m_KursID = dr("KursID")
        m_PNR = dr("PNR").ToString
        ' Both combo boxes are bound before any SelectedValue is set below, because a value can
        ' only be selected once a data source supplies it.
        LoadHotelCombo()
        If dr("pnr").ToString <> "" Then
            LoadHotelBegleitpersonen(dr("pnr").ToString, dr("BegleitpersonPNR").ToString)
        Else
            LoadHotelBegleitpersonen("", "")
        End If

        InformationenVon.Text = "Informationen von " & dr("Ident")
        If dr("Eingangsdatum").ToString <> "" Then
            ' The string is converted implicitly to a Date, so it must parse in the current
            ' culture; the save handler writes it in the "dd.MM.yyyy" form.
            dtpAnmeldedatum.Value = dr("Eingangsdatum").ToString

        End If


        'Hotel
        If Not IsDBNull(dr("Hotel")) AndAlso dr("Hotel") Then
            ChangeStateTextbox(chkHatHotel, True)
            chkHatHotel.CheckState = CheckState.Checked
            cbUnterkunft.SelectedValue = dr("LiegId_Hotel")

            'check ob doppelbelegung möglich ist
            If Not IsDBNull(dr("HotelDoppelbelegung")) AndAlso dr("HotelDoppelbelegung") Then
                ' Only reached when the value is non-null and true.
                If dr("HotelDoppelbelegung") Then
                    ChangeStateTextbox(chkDoppelbelegung, True)
                    chkDoppelbelegung.CheckState = CheckState.Checked
                    'wenn man doppelbelegung hat dann kann man auch eine begleitung auswählen
                    cbBegleitung.SelectedValue = dr("HotelBegleitungPNR")

                End If
            End If
        Else
            ChangeStateTextbox(chkHatHotel, False)
        End If

        'begleitperson
        If Not IsDBNull(dr("Begleitperson")) AndAlso dr("Begleitperson") Then
            ChangeStateTextbox(chkBegleitperson, True)
            chkBegleitperson.CheckState = CheckState.Checked

            ' The Tag keeps the companion PNRs separated by semicolons, while Text shows their
            ' names; saving writes both back.
            tbBegleitpersonName.Tag = dr("BegleitpersonPNR").ToString
            tbBegleitpersonName.Text = dr("Begleitpersonen").ToString

            tbBegleitungAnmerkung.Text = dr("BegleitpersonAnmerkung").ToString

        Else
            ChangeStateTextbox(chkBegleitperson, False)
        End If

        ' gutschrift
        If Not IsDBNull(dr("HatRabatt")) AndAlso dr("HatRabatt") Then
            ChangeStateTextbox(chkGutschrift, True)
            chkGutschrift.CheckState = CheckState.Checked

            NumGutschrift.Value = dr("Rabatt")
            cbRabattEinheit.SelectedItem = dr("Einheit")

        Else
            ChangeStateTextbox(chkGutschrift, False)
        End If

        'rest
        chkRechnung.Checked = If(Not IsDBNull(dr("RechnungGesendet")), dr("RechnungGesendet"), False)
        chkMailBestaetigung.Checked = If(Not IsDBNull(dr("Mailbestaetigung")), dr("Mailbestaetigung"), False)
        tbPartnerfirma.Text = dr("Partnerfirma").ToString
        tbGewonnenDurch.Text = dr("GewonnenDurch").ToString
        tbAnmerkung.Text = dr("Bemerkung").ToString
        tbTeilnehmerRechnungsemail.Text = dr("Rechnungsemail").ToString

        tbAllergene.Text = dr("Allergene").ToString
        cbBilduTonmitschnitt.Checked = If(Not IsDBNull(dr("BilduTonmittschnitt")), dr("BilduTonmittschnitt"), False)

        m_IgnoreTextChange = False
    End Sub

    ''' <summary>
    ''' Only a missing credit unit makes the input invalid; every other value is written as entered.
    ''' </summary>
    Private Sub BtSpeichern_Click(sender As Object, e As EventArgs) Handles btSpeichern.Click
        Try
            Dim valid As Boolean = True
            ' The row is changed only as an edit, kept when the input is valid and cancelled when not.
            m_dr.BeginEdit()
            ' The date is stored as text with two-digit day and month and a four-digit year,
            ' separated by dots.
            m_dr("Eingangsdatum") = dtpAnmeldedatum.Value.ToString("dd.MM.yyyy")
            m_dr("Hotel") = chkHatHotel.Checked
            If chkHatHotel.Checked Then
                ' The -1 compared here is the blank first row that LoadHotelCombo inserts, so
                ' selecting it keeps the stored hotel.
                If cbUnterkunft.SelectedValue IsNot Nothing AndAlso cbUnterkunft.SelectedValue <> -1 Then
                    m_dr("LiegId_Hotel") = cbUnterkunft.SelectedItem("LiegID")
                End If
                m_dr("HotelDoppelbelegung") = chkDoppelbelegung.Checked
                If chkDoppelbelegung.Checked Then

                    ' As with the hotel, -1 is the blank row from the room-partner list, and it
                    ' clears the stored partner.
                    If cbBegleitung.SelectedValue IsNot Nothing AndAlso cbBegleitung.SelectedValue <> -1 Then
                        m_dr("HotelBegleitungPNR") = cbBegleitung.SelectedItem("PNR")
                    Else
                        m_dr("HotelBegleitungPNR") = DBNull.Value
                    End If
                Else
                    m_dr("HotelBegleitungPNR") = DBNull.Value
                End If

            Else
                m_dr("LiegId_Hotel") = ""
                m_dr("HotelDoppelbelegung") = DBNull.Value
                m_dr("HotelBegleitungPNR") = DBNull.Value
            End If

            m_dr("Begleitperson") = chkBegleitperson.Checked

            If chkBegleitperson.Checked Then
                m_dr("BegleitpersonPNR") = tbBegleitpersonName.Tag
                m_dr("Begleitpersonen") = tbBegleitpersonName.Text

                m_dr("BegleitpersonAnmerkung") = tbBegleitungAnmerkung.Text
            Else
                m_dr("BegleitpersonPNR") = DBNull.Value
                m_dr("Begleitpersonen") = DBNull.Value
                m_dr("BegleitpersonAnmerkung") = DBNull.Value
            End If

            m_dr("RechnungGesendet") = chkRechnung.Checked

            m_dr("HatRabatt") = chkGutschrift.Checked

            If chkGutschrift.Checked Then
                ' A credit of zero is stored as null rather than 0, for example a spin value of 0
                ' yields DBNull in Rabatt.
                If NumGutschrift.Value > 0 Then
                    m_dr("Rabatt") = NumGutschrift.Value
                Else
                    m_dr("Rabatt") = DBNull.Value
                End If


                ' When this check fails, the fields written into m_dr are cancelled below.
                If cbRabattEinheit.SelectedItem Is Nothing Then
                    valid = False
                    MsgBox("Der Gutschrift muss eine Einheit zugewiesen sein!", MsgBoxStyle.Exclamation)
                Else
                    m_dr("Einheit") = cbRabattEinheit.SelectedItem.ToString 'hier eine combobox

                End If
            End If


            m_dr("Mailbestaetigung") = chkMailBestaetigung.Checked
            m_dr("Partnerfirma") = tbPartnerfirma.Text
            m_dr("GewonnenDurch") = tbGewonnenDurch.Text
            m_dr("Bemerkung") = tbAnmerkung.Text
            m_dr("Rechnungsemail") = tbTeilnehmerRechnungsemail.Text

            m_dr("HatRabatt") = chkGutschrift.Checked

            m_dr("Allergene") = tbAllergene.Text
            m_dr("BilduTonmittschnitt") = cbBilduTonmitschnitt.Checked

            If valid Then
                m_dr.EndEdit()
                ' The update runs only after EndEdit, so it sees the committed values of the row.
                BLL.FMEventmanagement.UpdateTeilnehmerInfos(m_ds, m_dr)
            Else
                m_dr.CancelEdit()
                Exit Sub
            End If

            MsgBox("Speichern erfolgreich!", MsgBoxStyle.Information)
            ' Setting DialogResult closes the form when it is shown modally and tells the caller
            ' the row was saved.
            Me.DialogResult = DialogResult.Yes

        Catch ex As Exception
            LogHandler.ShowError(GetType(BLL.FMEventmanagement), "Fehler beim Insert/Update der Teilnehmerinfos " & ex.Message, ex)
        End Try
    End Sub

    Private Sub BtBeenden_Click(sender As Object, e As EventArgs) Handles btBeenden.Click
        ' Closing leaves m_dr unchanged, because nothing is written to it outside the save
        ' handler.
        If MsgBox("Wollen Sie ohne zu speichern schießen?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub ChkHatHotel_CheckedChanged(sender As Object, e As EventArgs) Handles chkHatHotel.CheckedChanged
        ' CheckState is converted to Boolean, so Unchecked gives False and both Checked and
        ' Indeterminate give True.
        If chkHatHotel.CheckState Then
            ChangeStateTextbox(chkHatHotel, True)
        Else
            ChangeStateTextbox(chkHatHotel, False)
        End If
    End Sub

    Private Sub ChkBegleitperson_CheckedChanged(sender As Object, e As EventArgs) Handles chkBegleitperson.CheckedChanged
        If chkBegleitperson.Checked Then
            ChangeStateTextbox(chkBegleitperson, True)
        Else
            ChangeStateTextbox(chkBegleitperson, False)
        End If
    End Sub

    Private Sub ChkGutschrift_CheckedChanged(sender As Object, e As EventArgs) Handles chkGutschrift.CheckedChanged
        If chkGutschrift.Checked Then
            ChangeStateTextbox(chkGutschrift, True)
        Else
            ChangeStateTextbox(chkGutschrift, False)
        End If
    End Sub

    ''' <summary>
    ''' Picks the dependent controls by comparing the checkbox's Name, so a checkbox that matches no
    ''' branch changes nothing. For the hotel it enables the double-occupancy checkbox but not the
    ''' partner combo, which follows that checkbox through its own handler.
    ''' </summary>
    Private Sub ChangeStateTextbox(cb As CheckBox, state As Boolean)

        If cb.Name = chkHatHotel.Name Then
            cbUnterkunft.Enabled = state
            chkDoppelbelegung.Enabled = state

        ElseIf cb.Name = chkBegleitperson.Name Then
            tbBegleitungAnmerkung.Enabled = state
            btnPersonSelector.Enabled = state

        ElseIf cb.Name = chkGutschrift.Name Then
            NumGutschrift.Enabled = state
            cbRabattEinheit.Enabled = state

        ElseIf cb.Name = chkDoppelbelegung.Name Then
            cbBegleitung.Enabled = state
        End If
    End Sub

    ''' <summary>
    ''' Inserts a blank row with LiegID -1 at index 0, so the combo can show "no hotel" and the save
    ''' handler can recognise that choice.
    ''' </summary>
    Private Sub LoadHotelCombo()
        Dim dt As DataTable = BLL.FMEventmanagement.LoadHotelCombo(m_ds)
        Dim dr As DataRow = dt.NewRow()
        dr("Name") = ""
        dr("LiegID") = -1
        dt.Rows.InsertAt(dr, 0)
        cbUnterkunft.DataSource = dt
        cbUnterkunft.DisplayMember = "Name"
        cbUnterkunft.ValueMember = "LiegID"
    End Sub

    ''' <summary>
    ''' Turns the semicolon-separated companion PNRs into a comma-separated list before passing it
    ''' on, for example "12;34" becomes "12,34". An empty list is replaced by two single quotes.
    ''' </summary>
    Private Sub LoadHotelBegleitpersonen(pnr As String, begleitpersonpnr As String)
        If begleitpersonpnr = "" Then
            begleitpersonpnr = "''"
        Else
            begleitpersonpnr = begleitpersonpnr.Replace(";", ",")
        End If


        Dim dt As DataTable = BLL.FMEventmanagement.LoadHotelBegleitungen(m_ds, m_KursID, pnr, begleitpersonpnr)
        Dim dr As DataRow = dt.NewRow()
        dr("Ident") = ""
        ' -1 marks the blank first row, which the save handler treats as no room partner.
        dr("PNR") = -1
        dt.Rows.InsertAt(dr, 0)
        cbBegleitung.DataSource = dt
        m_Begleitung = dt
        cbBegleitung.DisplayMember = "Ident"
        cbBegleitung.ValueMember = "PNR"
    End Sub

    Private Sub BtnSessionZuweisen_Click(sender As Object, e As EventArgs) Handles btnSessionZuweisen.Click

    End Sub

    Private Sub BtnPersonSelector_Click(sender As Object, e As EventArgs) Handles btnPersonSelector.Click
        Try
            Dim personen = ""
            ' The Tag may be Nothing before any selection, or DBNull after the constructor copied
            ' a null column, so both are guarded before ToString.
            If tbBegleitpersonName.Tag IsNot Nothing AndAlso Not IsDBNull(tbBegleitpersonName.Tag) Then
                personen = tbBegleitpersonName.Tag.ToString()
            End If

            Dim selector As New BLL.Persons.PersonSelector(personen, 4, m_ds, "T_FMS_PERSON")
            If selector.ShowSelector(Me) = DialogResult.OK Then
                ' The selector's PNR list is trimmed of trailing semicolons before it goes into
                ' the Tag. Setting Text afterwards raises TextChanged, which reloads the
                ' room-partner combo for the new companions.
                tbBegleitpersonName.Tag = selector.PNRs.TrimEnd(";")
                tbBegleitpersonName.Text = selector.Names

            End If
        Catch ex As Exception
            MsgBox("Fehler beim Öffnen der Personen. " & ex.Message)
        End Try
    End Sub

    Private Sub ChkDoppelbelegung_CheckedChanged(sender As Object, e As EventArgs) Handles chkDoppelbelegung.CheckedChanged
        If chkDoppelbelegung.Checked Then
            cbBegleitung.Enabled = True

        Else
            cbBegleitung.Enabled = False
        End If
    End Sub

    Private Sub TbBegleitpersonName_TextChanged(sender As Object, e As EventArgs) Handles tbBegleitpersonName.TextChanged
        If Not m_IgnoreTextChange Then
            ' If the Tag is Nothing, the comparison below still counts it as empty, because Visual
            ' Basic treats Nothing as equal to "".
            Dim PNRs As String = tbBegleitpersonName.Tag
            Dim newPNRs As String = ""
            If PNRs = "" Then
                newPNRs = "''"
            Else
                newPNRs = PNRs.Replace(";", ",")
            End If
            ' Mirrors LoadHotelBegleitpersonen but uses the stored participant PNR m_PNR. It
            ' rebinds only the combo and leaves m_Begleitung as it was.
            Dim dt As DataTable = BLL.FMEventmanagement.LoadHotelBegleitungen(m_ds, m_KursID, m_PNR, newPNRs)
            Dim dr As DataRow = dt.NewRow()
            dr("Ident") = ""
            dr("PNR") = -1
            dt.Rows.InsertAt(dr, 0)
            cbBegleitung.DataSource = dt
        End If
    End Sub
End Class
