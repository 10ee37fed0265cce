' Dialog that creates a new course or edits an existing one, depending on the status passed to the
' constructor. The constructor stores the data source, status and id, reads the current user's ID
' and fills the group, course-id and description combos before Load runs. In edit mode, Load then
' fills the combos and other fields from the stored course row. Saving checks the four combo
' texts, then calls either the insert or the update routine and sets DialogResult to OK on
' success.
Imports TORTERIO
Imports TORTERIO.BLL
Imports TORTERIO.TORTERIO_Theming
Imports TORTERIO.XMLStructure

Public Class FKursAdd
    Private m_ds As TORTERIODataSource
    Private m_dt As DataTable

    ''' <summary>
    ''' In edit mode this is set to the edited course id after a successful update. In new mode it
    ''' is passed into InsertKurs.
    ''' </summary>
    Public Property pKursAutoId As Integer
    Private m_KursStatus As EnumKursStatus
    Private m_KursAutoId As Integer
    ''' <summary>
    ''' ID of the user who opened the form, captured once at construction and passed to the update
    ''' as the editing user.
    ''' </summary>
    Private m_UID As Integer


    Public Sub New(ds As TORTERIODataSource, KursStatus As EnumKursStatus, KursAutoID As Integer)
        MyBase.New
        InitializeComponent()

        m_ds = ds
        m_KursStatus = KursStatus
        m_KursAutoId = KursAutoID
        m_UID = DRARALIOSecure.DRARALIOSecurityProvider.CurrentUser.ID

        ' The combos get their data sources here, before Load assigns their Text in edit mode.
        LoadComboGruppen()
        LoadComboBez()
    End Sub


    Private Sub FKursAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If m_KursStatus = EnumKursStatus.Bearbeiten Then

                Me.Text = "Kurs bearbeiten"
                Dim drCourse = FMEventmanagement.GetKursByKursAutoid(m_ds, m_KursAutoId)
                If drCourse IsNot Nothing Then
                    ' grpid holds "group:course", so "A:12" puts "A" in cbGruppe and "12" in
                    ' cbKursID. A value without a colon makes aryGroup(1) throw. The Catch below
                    ' logs it and leaves the remaining fields unfilled.
                    Dim aryGroup = drCourse("grpid").ToString.Split(":")
                    cbGruppe.Text = aryGroup(0)
                    cbKursID.Text = aryGroup(1)
                    cbKurz.Text = drCourse("kurzbez").ToString
                    cbLang.Text = drCourse("langbez").ToString
                    ' The checkbox is only changed when the stored value is non-null and true.
                    ' Otherwise it keeps its designer default.
                    If Not IsDBNull(drCourse("inaktiv")) AndAlso drCourse("inaktiv") <> False Then chkAktiv.Checked = drCourse("inaktiv")
                    ' Responsible persons are stored as a ";"-separated PNR string. Text shows the
                    ' resolved names, while Tag keeps the raw PNRs that Speichern saves.
                    tbVerantwortlicher.Text = FMPerson.PNRs2Names(m_ds, drCourse("kursVerantwortlicher").ToString, ";")
                    tbVerantwortlicher.Tag = drCourse("kursVerantwortlicher")
                    If Not IsDBNull(drCourse("preis")) Then tbKurspreis.Text = drCourse("preis")

                    tbKursinhalt.Text = drCourse("kursinhalt").ToString
                    tbKategorie.Text = drCourse("kategorien").ToString

                End If

            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(FKursAdd), "Fehler beim Laden " & ex.Message, ex)
        End Try
    End Sub



    Private Sub LoadComboGruppen()
        Try

            Dim dt As DataTable = FMEventmanagement.GetDistinctGrpIDs(m_ds)
            ' Clone copies only the schema, giving two empty tables with the same grpid column.
            Dim dtGroups As DataTable = dt.Clone
            Dim dtCourse As DataTable = dt.Clone
            Dim lGroups As New List(Of String), liCours As New List(Of String)

            ' Each grpid is split, and every distinct group part and course part is added once,
            ' with the lists used for duplicate checks. For example, "A:1", "A:2" and "B:1" give
            ' groups A, B and courses 1, 2. The two lists are independent, so picking a group does
            ' not filter the courses.
            For Each dr As DataRow In dt.Rows
                Dim aryGroup = dr("grpid").ToString.Split(":")
                Dim drGr = dtGroups.NewRow
                Dim drCo = dtCourse.NewRow
                drGr("grpid") = aryGroup(0)
                drCo("grpid") = aryGroup(1)
                If Not lGroups.Contains(aryGroup(0)) Then
                    dtGroups.Rows.Add(drGr)
                    lGroups.Add(aryGroup(0))
                End If
                If Not liCours.Contains(aryGroup(1)) Then
                    dtCourse.Rows.Add(drCo)
                    liCours.Add(aryGroup(1))
                End If
            Next

            cbGruppe.DisplayMember = "grpid"
            cbGruppe.ValueMember = "grpid"
            cbGruppe.DataSource = dtGroups

            cbKursID.DisplayMember = "grpid"
            cbKursID.ValueMember = "grpid"
            cbKursID.DataSource = dtCourse

        Catch ex As Exception
            LogHandler.ShowError(GetType(FKursAdd), "Fehler beim Laden der Combo(Gruppen) " & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadComboBez()
        Try
            ' The True call feeds the long-description combo and the False call the short one.
            ' Both tables must contain a "bez" column.
            Dim dt As DataTable = FMEventmanagement.GetDistinctLangKurzbezeichnung(m_ds, True)
            cbLang.ValueMember = "bez"
            cbLang.DataSource = dt

            Dim dt2 As DataTable = FMEventmanagement.GetDistinctLangKurzbezeichnung(m_ds, False)
            cbKurz.ValueMember = "bez"
            cbKurz.DataSource = dt2
        Catch ex As Exception
            LogHandler.ShowError(GetType(FKursAdd), "Fehler beim Befüllen der combos (bez) " & ex.Message, ex)
        End Try
    End Sub

    Private Sub Speichern()

        Try

            ' All four combo texts are required. Price, responsible person, content and category
            ' may stay empty.
            If cbGruppe.Text <> String.Empty AndAlso cbKursID.Text <> String.Empty AndAlso cbKurz.Text <> String.Empty AndAlso cbLang.Text <> String.Empty Then

                Dim pnr As String = ""
                ' Tag can be DBNull when it was copied from a row with no responsible person, or
                ' Nothing when none was chosen. Both leave pnr empty.
                If Not IsDBNull(tbVerantwortlicher.Tag) Then
                    If Not tbVerantwortlicher.Tag Is Nothing Then
                        pnr = tbVerantwortlicher.Tag
                    End If
                End If

                ' A non-numeric price is silently saved as 0. A numeric text is converted using
                ' the current culture.
                Dim dPreis As Double = 0
                If tbKurspreis.Text <> String.Empty Then
                    If IsNumeric(tbKurspreis.Text) Then
                        dPreis = tbKurspreis.Text
                    End If
                End If

                If m_KursStatus = EnumKursStatus.Neu Then
                    If FMEventmanagement.InsertKurs(m_ds, cbKurz.Text, cbLang.Text, cbGruppe.Text, cbKursID.Text, pKursAutoId, chkAktiv.Checked,
                                                  pnr, dPreis, tbKursinhalt.Text, tbKategorie.Text) Then
                        MsgBox("Speichern erfolgreich", vbInformation)
                        ' Disabling Save after success stops repeated clicks from inserting the
                        ' course again.
                        cmdSave.Enabled = False
                        Me.DialogResult = DialogResult.OK
                    End If

                ElseIf m_KursStatus = EnumKursStatus.Bearbeiten Then
                    If FMEventmanagement.UpdateKursByKursAutoid(m_ds, m_KursAutoId, cbGruppe.Text, cbKursID.Text, cbKurz.Text, cbLang.Text, m_UID, chkAktiv.Checked,
                                                                pnr, dPreis, tbKursinhalt.Text, tbKategorie.Text) Then
                        MsgBox("Speichern erfolgreich", vbInformation)
                        cmdSave.Enabled = False
                        pKursAutoId = m_KursAutoId
                        Me.DialogResult = DialogResult.OK
                    End If
                End If
            Else
                ' The form stays open and the OK/Cancel answer is ignored.
                MsgBox("Alle Felder müssen ausgefüllt werden. ", vbOKCancel + vbInformation)
            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(FKursAdd), "Fehler beim Speichern " & ex.Message, ex)
        End Try

    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Speichern()
    End Sub

    Private Sub imgVerantwortlicher_Click(sender As Object, e As EventArgs) Handles imgVerantwortlicher.Click
        Try
            Dim pnr As String = ""
            If Not tbVerantwortlicher.Tag Is Nothing Then pnr = tbVerantwortlicher.Tag.ToString

            ' The current PNRs are handed to the selector as its starting selection. Tag and Text
            ' are replaced only when the selector returns OK.
            Dim dlg As New Persons.PersonSelector(pnr, 1, m_ds, Persons.PersonSelector.FormContent.Inhouse, Persons.PersonSelector.FormInitialState.AdvancedSearch, Persons.PersonSelector.ExternalActions.SearchSelect, Nothing)

            If dlg.ShowSelector(Nothing) <> DialogResult.OK Then Return
            tbVerantwortlicher.Tag = dlg.PNRs
            tbVerantwortlicher.Text = dlg.Names


        Catch ex As Exception
            LogHandler.ShowError(GetType(FKursAdd), "Fehler beim Hinzufügen eines Kursverantwortlichen " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub imgKategorie_Click(sender As Object, e As EventArgs) Handles imgKategorie.Click
        Try
            ' The current category text is passed in as the starting value and is replaced only
            ' when the dialog returns OK.
            Dim ssw As New BLL.FDocAddSchlagwort(m_ds, BLL.DRARALIO.enumSchlagwort.sbKategorie, tbKategorie.Text, "")
            If ssw.ShowDialog <> DialogResult.OK Then Exit Sub
            tbKategorie.Text = ssw.Schlagwort

        Catch ex As Exception
            LogHandler.ShowError(GetType(FKursAdd), "Fehler beim Verwalten der Kurskategorien " & vbNewLine & ex.Message, ex)
        End Try
    End Sub
End Class
