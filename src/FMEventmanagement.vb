Imports TORTERIO.XMLStructure
Imports Status = GarlaRen.EnumStatusSchulung

Namespace Global.TORTERIO.BLL

    ''' <summary>
    ''' Data logic of the Eventmanagement: courses (T_EVM_KURSE), their dates (T_EVM_TERMIN) with days,
    ''' sessions and session times, the assignments of persons and companies to dates
    ''' (T_EVM_KURS_PNR_ZUW), hotels, categories and status. Errors go to the caller.
    ''' </summary>
    Public Class FMEventmanagement

        ''' <summary>
        ''' Table name of the person and company assignments. It is pasted into every assignment
        ''' query, so renaming the table only needs this constant.
        ''' </summary>
        Private Const ZUW As String = "T_EVM_KURS_PNR_ZUW"
        ''' <summary>
        ''' The same list of 16 columns is used by InsertTermin and CopyTermin. CopyTermin uses it
        ''' on both sides of insert…select, so the columns always line up. InsertTermin's values
        ''' list must keep the same order: kursid first, the price sixteen places in as twelfth, a
        ''' fixed 0 for isoeffentlich, AddedDates last. Adding a column here also needs a value in
        ''' InsertTermin at the same position.
        ''' </summary>
        Private Const TERMINFELDER As String = "kursid, terminbeschreibung, Kurzbeschreibung, terminvon, terminbis, dauer, teilnehmermin, teilnehmermax, seminarort, zeitangabe, trainer, terminpreis, Anmerkung, inaktiv, isoeffentlich, AddedDates"

#Region "Hilfen"
        ''' <summary>
        ''' Returns Nothing for an empty table instead of throwing. GetAddedDatesToTermin and
        ''' GetTerminKurzbeschreibung turn that Nothing into "". GetKursByKursAutoid,
        ''' GetTerminByTerminAutoid and GetTerminCnts hand it to their callers, who must test for
        ''' Nothing.
        ''' </summary>
        Private Shared Function FirstRow(ByVal dt As DataTable) As DataRow
            If dt.Rows.Count = 0 Then Return Nothing
            Return dt.Rows(0)
        End Function

        ''' <summary>
        ''' Reads MySQL's last_insert_id(), so it has to run directly after the insert whose id is
        ''' wanted, with no other insert in between.
        ''' </summary>
        Private Shared Function LastInsertId(ByVal ds As TORTERIODataSource) As Integer
            Return CInt(ds.RunQuery("select last_insert_id()").Rows(0)(0))
        End Function

        ''' <summary>Adds the Boolean column "Check" for a grid's check boxes, ticked where the 0/1 column sel is 1.</summary>
        Private Shared Function MitCheck(ByVal dt As DataTable) As DataTable
            ' The Boolean column starts as False, so a table without a sel column, as from
            ' GetTermine, ends up with every row unticked.
            dt.Columns.Add(New DataColumn("Check", GetType(Boolean)) With {.DefaultValue = False})
            If dt.Columns.Contains("sel") Then
                For Each r As DataRow In dt.Rows
                    ' sel comes from a "> 0" comparison in SQL and is therefore 1 or 0; a row with
                    ' sel 1 becomes True. A NULL sel, as MySQL's find_in_set gives for a NULL
                    ' list, makes CInt throw, so the list passed to GetAllKategorien must not be
                    ' Nothing.
                    r("Check") = CInt(r("sel")) = 1
                Next
            End If
            ' Marks the filled-in ticks as unchanged, so RowState and GetChanges afterwards show
            ' only what the user changes in the grid.
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>
        ''' Writes the named columns of r (DataRow or DataRowView, column names as in the table) into
        ''' the table: an insert when key is Nothing, else an update of the row with autoid = key.
        ''' </summary>
        Private Shared Function SaveRow(ByVal ds As TORTERIODataSource, ByVal table As String, ByVal key As Object, ByVal r As Object, ByVal ParamArray cols() As String) As Integer
            ' One parameter per column, named "@" plus the column name. The value is read as r(c)
            ' by late binding, which is why both DataRow and DataRowView work. Each name must
            ' exist in r and be a valid parameter name.
            Dim ps = cols.Select(Function(c) ds.GetNewParameter("@" & c, r(c))).ToList
            Dim sql As String
            If key Is Nothing Then
                ' Example: table T_EVM_SESSIONTIME with cols tagid, zeitvon, zeitbis gives "insert
                ' into T_EVM_SESSIONTIME (tagid, zeitvon, zeitbis) values (@tagid, @zeitvon,
                ' @zeitbis)".
                sql = "insert into " & table & " (" & String.Join(", ", cols) & ") values (" & String.Join(", ", cols.Select(Function(c) "@" & c)) & ")"
            Else
                ' The same cols give "update … set tagid = @tagid, zeitvon = @zeitvon, zeitbis =
                ' @zeitbis where autoid = @autoid". The key parameter is added last, so no entry
                ' in cols may itself be called autoid. Every caller in this class discards the
                ' returned count.
                sql = "update " & table & " set " & String.Join(", ", cols.Select(Function(c) c & " = @" & c)) & " where autoid = @autoid"
                ps.Add(ds.GetNewParameter("@autoid", key))
            End If
            Return ds.ExcecuteNonQuery(sql, ps.ToArray)
        End Function

        ''' <summary>
        ''' Assigns a person (pnr) or a company (firmenid, anzahl) to a date at today's date and the
        ''' date's price (else the course price), unless it is assigned there already and not
        ''' cancelled. The company also becomes the billing company.
        ''' </summary>
        Private Shared Sub ZuweisungEinfuegen(ByVal ds As TORTERIODataSource, ByVal TerminID As Integer, ByVal pnr As Object, ByVal firmenid As Object, ByVal anzahl As Object, ByVal statusid As Status)
            ' The select joins the date with its course. An unknown TerminID therefore yields no
            ' row and inserts nothing. The price is the date's price, or the course price when
            ' terminpreis is NULL, which is how a price of 0 is stored. Example: terminpreis NULL
            ' and course price 450 gives preis 450. In the not-exists test, a NULL pnr or firma
            ' never compares equal, so a company is matched only by firmenid and a person only by
            ' pnr. Entries with status Abgemeldet do not block, so someone who cancelled gets a
            ' fresh row.
            ds.ExcecuteNonQuery("insert into " & ZUW & " (kursid, terminid, pnr, firmenid, firmenanzahl, firmenidrechnung, statusid, eingangsdatum, preis)" & vbNewLine &
                                "select t.kursid, t.autoid, @pnr, @firma, @anzahl, @firma, @status, curdate(), coalesce(t.terminpreis, k.preis)" & vbNewLine &
                                "from T_EVM_TERMIN t join T_EVM_KURSE k on k.autoid = t.kursid where t.autoid = @tid" & vbNewLine &
                                "and not exists (select 1 from " & ZUW & " z where z.terminid = @tid and (z.pnr = @pnr or z.firmenid = @firma) and z.statusid <> @abg)",
                                ds.GetNewParameter("@pnr", pnr), ds.GetNewParameter("@firma", firmenid), ds.GetNewParameter("@anzahl", anzahl),
                                ds.GetNewParameter("@status", CInt(statusid)), ds.GetNewParameter("@tid", TerminID), ds.GetNewParameter("@abg", CInt(Status.Abgemeldet)))
        End Sub
#End Region

#Region "Kurse"
        ''' <summary>Courses in tree order; inactive ones only with MitInaktiven.</summary>
        Public Shared Function GetKurseAlle(ByVal ds As TORTERIODataSource, ByVal MitInaktiven As Boolean, ByVal NurOeffentlich As Boolean) As DataTable
            ' With @inaktiv True the first condition passes every row. With @oeff False the second
            ' does. The constant column 'Dokumente' supplies the link text of a grid column.
            Return ds.RunQuery("select k.*, k.autoid as kursautoid, 'Dokumente' as dokumente from T_EVM_KURSE k" & vbNewLine &
                               "where (@inaktiv or k.inaktiv = 0) and (not @oeff or k.isoeffentlich = 1) order by k.sortierung, k.langbez",
                               ds.GetNewParameter("@inaktiv", MitInaktiven), ds.GetNewParameter("@oeff", NurOeffentlich))
        End Function

        Public Shared Function GetKursByKursAutoid(ByVal ds As TORTERIODataSource, ByVal KursAutoid As Integer) As DataRow
            ' Returns Nothing when no course has this id.
            Return FirstRow(ds.RunQuery("select k.*, k.autoid as kursautoid from T_EVM_KURSE k where k.autoid = @id", ds.GetNewParameter("@id", KursAutoid)))
        End Function

        ''' <summary>Adds a course at the end of the tree order; KursAutoid returns its id.</summary>
        Public Shared Function InsertKurs(ByVal ds As TORTERIODataSource, ByVal Kurzbez As String, ByVal Langbez As String, ByVal Gruppe As String, ByVal KursID As String, ByRef KursAutoid As Integer,
                                          ByVal Inaktiv As Boolean, ByVal Verantwortlicher As String, ByVal Preis As Double, ByVal Kursinhalt As String, ByVal Kategorien As String) As Boolean
            ' The new course sorts after all others: the largest sortierung plus 10, or 10 in an
            ' empty table. Example: a maximum of 40 gives 50. grpid joins group and course id with
            ' a colon, e.g. "X" and "7" give "X:7", which GetDistinctGrpIDs relies on.
            ds.ExcecuteNonQuery("insert into T_EVM_KURSE (grpid, kurzbez, langbez, inaktiv, kursverantwortlicher, preis, kursinhalt, kategorien, sortierung)" & vbNewLine &
                                "select @grpid, @kurz, @lang, @inaktiv, @verantw, @preis, @inhalt, @kat, coalesce(max(sortierung), 0) + 10 from T_EVM_KURSE",
                                ds.GetNewParameter("@grpid", Gruppe & ":" & KursID), ds.GetNewParameter("@kurz", Kurzbez), ds.GetNewParameter("@lang", Langbez),
                                ds.GetNewParameter("@inaktiv", Inaktiv), ds.GetNewParameter("@verantw", Verantwortlicher), ds.GetNewParameter("@preis", Preis),
                                ds.GetNewParameter("@inhalt", Kursinhalt), ds.GetNewParameter("@kat", Kategorien))
            ' The id is read before anything else runs on ds, as LastInsertId requires.
            KursAutoid = LastInsertId(ds)
            ' The result is always True; a failing insert surfaces as an exception in the caller.
            Return True
        End Function

        Public Shared Function UpdateKursByKursAutoid(ByVal ds As TORTERIODataSource, ByVal KursAutoid As Integer, ByVal Gruppe As String, ByVal KursID As String, ByVal Kurzbez As String, ByVal Langbez As String,
                                                      ByVal UID As Integer, ByVal Inaktiv As Boolean, ByVal Verantwortlicher As String, ByVal Preis As Double, ByVal Kursinhalt As String, ByVal Kategorien As String) As Boolean
            ' sortierung is not part of the update, so the course keeps its place in the tree
            ' order. geaendertvon records UID. The result is True when the command reports at
            ' least one row.
            Return ds.ExcecuteNonQuery("update T_EVM_KURSE set grpid = @grpid, kurzbez = @kurz, langbez = @lang, inaktiv = @inaktiv, kursverantwortlicher = @verantw," & vbNewLine &
                                       "preis = @preis, kursinhalt = @inhalt, kategorien = @kat, geaendertvon = @uid where autoid = @id",
                                       ds.GetNewParameter("@grpid", Gruppe & ":" & KursID), ds.GetNewParameter("@kurz", Kurzbez), ds.GetNewParameter("@lang", Langbez),
                                       ds.GetNewParameter("@inaktiv", Inaktiv), ds.GetNewParameter("@verantw", Verantwortlicher), ds.GetNewParameter("@preis", Preis),
                                       ds.GetNewParameter("@inhalt", Kursinhalt), ds.GetNewParameter("@kat", Kategorien), ds.GetNewParameter("@uid", UID),
                                       ds.GetNewParameter("@id", KursAutoid)) > 0
        End Function

        ''' <summary>Deletes the course with all its dates.</summary>
        Public Shared Function DeleteKursByAutoid(ByVal ds As TORTERIODataSource, ByVal KursAutoid As Integer) As Boolean
            ' The dates go first, then the course. Only T_EVM_TERMIN and T_EVM_KURSE are touched
            ' here.
            ds.ExcecuteNonQuery("delete from T_EVM_TERMIN where kursid = @id", ds.GetNewParameter("@id", KursAutoid))
            ' The result reflects only the course delete; a course without dates still returns
            ' True when it existed.
            Return ds.ExcecuteNonQuery("delete from T_EVM_KURSE where autoid = @id", ds.GetNewParameter("@id", KursAutoid)) > 0
        End Function

        ''' <summary>The group keys "Gruppe:KursID" in use.</summary>
        Public Shared Function GetDistinctGrpIDs(ByVal ds As TORTERIODataSource) As DataTable
            ' The '%:%' filter keeps only keys in the "Gruppe:KursID" form written by InsertKurs
            ' and UpdateKursByKursAutoid.
            Return ds.RunQuery("select distinct grpid from T_EVM_KURSE where grpid like '%:%' order by grpid")
        End Function

        ''' <summary>The long (Lang) or short names of the courses, as column "bez".</summary>
        Public Shared Function GetDistinctLangKurzbezeichnung(ByVal ds As TORTERIODataSource, ByVal Lang As Boolean) As DataTable
            ' Only one of two fixed column names can reach the SQL text. The alias bez lets
            ' callers read either choice the same way.
            Dim col As String = If(Lang, "langbez", "kurzbez")
            Return ds.RunQuery("select distinct " & col & " as bez from T_EVM_KURSE order by bez")
        End Function
#End Region

#Region "Termine"
        ''' <summary>
        ''' Dates of a course (KursID 0: of all courses) by start; inactive ones only with MitInaktiven,
        ''' one date with TerminID (-1: all), only public or only coming ones on request.
        ''' </summary>
        Public Shared Function GetTermineByKursID(ByVal ds As TORTERIODataSource, ByVal KursID As Integer, ByVal MitInaktiven As Boolean, ByVal TerminID As Integer,
                                                  ByVal NurOeffentlich As Boolean, ByVal NurKuenftige As Boolean) As DataTable
            ' Each filter switches itself off: KursID 0, MitInaktiven True, TerminID -1 or a False
            ' flag leave every row through. Dates with the same start are ordered by autoid so the
            ' order stays stable. NurKuenftige uses terminbis >= curdate(), so a date ending today
            ' still counts as coming.
            Return ds.RunQuery("select t.*, k.preis as kurspreis, k.kurzbez as KursKurzbezeichnung, k.langbez as KursLangbezeichnung" & vbNewLine &
                               "from T_EVM_TERMIN t join T_EVM_KURSE k on k.autoid = t.kursid" & vbNewLine &
                               "where (@kursid = 0 or t.kursid = @kursid) and (@inaktiv or t.inaktiv = 0) and (@tid = -1 or t.autoid = @tid)" & vbNewLine &
                               "and (not @oeff or t.isoeffentlich = 1) and (not @kuenftig or t.terminbis >= curdate()) order by t.terminvon, t.autoid",
                               ds.GetNewParameter("@kursid", KursID), ds.GetNewParameter("@inaktiv", MitInaktiven), ds.GetNewParameter("@tid", TerminID),
                               ds.GetNewParameter("@oeff", NurOeffentlich), ds.GetNewParameter("@kuenftig", NurKuenftige))
        End Function

        ''' <summary>The date with its course's names (KursKurz-/KursLangbezeichnung) and price (kurspreis).</summary>
        Public Shared Function GetTerminByTerminAutoid(ByVal ds As TORTERIODataSource, ByVal TerminAutoid As Integer) As DataRow
            ' KursID 0 and MitInaktiven True make sure the date is found whatever its course and
            ' active state. The result is Nothing for an unknown id.
            Return FirstRow(GetTermineByKursID(ds, 0, True, TerminAutoid, False, False))
        End Function

        ''' <summary>
        ''' Dates with their counts: registered (cntAngemeldete: all but cancelled and waiting, a
        ''' company counts with its number of employees), nominated (cntTeilnehmer) and free places.
        ''' </summary>
        Private Shared Function TermineMitAnzahl(ByVal ds As TORTERIODataSource, ByVal where As String, ByVal ParamArray ps() As Global.System.Data.Common.DbParameter) As DataTable
            ' The fragment ends in "and " so that each of the two counts appends its own status
            ' condition. A person row has a NULL firmenanzahl and counts 1; a company counts with
            ' its number. The outer coalesce gives 0 for a date without entries.
            Dim cnt As String = "(select coalesce(sum(coalesce(z.firmenanzahl, 1)), 0) from " & ZUW & " z where z.terminid = t.autoid and "
            ' cntFreie is computed in an outer select because the inner alias cntAngemeldete
            ' cannot be used in its own select list. Example: max 20, one nominated person, a
            ' registered company of 5 and one cancelled person give cntAngemeldete 6 and cntFreie
            ' 14. An overbooked date gets a negative value. TeilnehmermaxAnzeige reads e.g. "20
            ' (min. 5)". The caller's where text must not use @abg, @wl or @nom, which are
            ' appended here.
            Return ds.RunQuery("select x.*, x.teilnehmermax - x.cntAngemeldete as cntFreie from (" & vbNewLine &
                               "select t.*, t.autoid as autoidTermin, t.kursid as autoidKurs, t.kursid as kursautoid," & vbNewLine &
                               "concat(t.teilnehmermax, ' (min. ', t.teilnehmermin, ')') as TeilnehmermaxAnzeige, 'Teilnehmer hinzufügen' as TeilnehmerAdd, 'Dokumente' as docUpload," & vbNewLine &
                               cnt & "z.statusid not in (@abg, @wl)) as cntAngemeldete, " & cnt & "z.statusid = @nom) as cntTeilnehmer" & vbNewLine &
                               "from T_EVM_TERMIN t where " & where & ") x order by x.terminvon, x.autoid",
                               ps.Concat({ds.GetNewParameter("@abg", CInt(Status.Abgemeldet)), ds.GetNewParameter("@wl", CInt(Status.Warteliste)),
                                          ds.GetNewParameter("@nom", CInt(Status.Nominiert))}).ToArray)
        End Function

        Public Shared Function GetTermineByKursID_Cnt(ByVal ds As TORTERIODataSource, ByVal KursID As Integer, ByVal MitInaktiven As Boolean) As DataTable
            ' Unlike GetTermineByKursID, KursID 0 matches no date here.
            Return TermineMitAnzahl(ds, "t.kursid = @kursid and (@inaktiv or t.inaktiv = 0)", ds.GetNewParameter("@kursid", KursID), ds.GetNewParameter("@inaktiv", MitInaktiven))
        End Function

        Public Shared Function GetTerminCnts(ByVal ds As TORTERIODataSource, ByVal TerminAutoid As Integer) As DataRow
            ' Returns Nothing for an unknown id.
            Return FirstRow(TermineMitAnzahl(ds, "t.autoid = @tid", ds.GetNewParameter("@tid", TerminAutoid)))
        End Function

        ''' <summary>Adds a date to the course; TerminAutoid returns its id. A price of 0 leaves the course price.</summary>
        Public Shared Function InsertTermin(ByVal ds As TORTERIODataSource, ByVal KursAutoid As Integer, ByVal Beschreibung As String, ByVal Von As Date, ByVal Bis As Date,
                                            ByVal Dauer As Integer, ByVal TeilnehmerMin As Integer, ByVal TeilnehmerMax As Integer, ByVal Seminarort As String,
                                            ByVal Zeitangabe As String, ByRef TerminAutoid As Integer, ByVal Inaktiv As Boolean, ByVal Trainer As String, ByVal Preis As Double,
                                            ByVal Anmerkung As String, ByVal Kurzbeschreibung As String, ByVal AddedDates As String) As Boolean
            ' nullif stores a price of 0 as NULL, so ZuweisungEinfuegen falls back to the course
            ' price. isoeffentlich is fixed at 0, so a new date starts not public. .Date drops the
            ' time of day from Von and Bis.
            ds.ExcecuteNonQuery("insert into T_EVM_TERMIN (" & TERMINFELDER & ") values (@kursid, @bez, @kurz, @von, @bis, @dauer, @min, @max, @ort, @zeit, @trainer, nullif(@preis, 0), @anm, @inaktiv, 0, @added)",
                                ds.GetNewParameter("@kursid", KursAutoid), ds.GetNewParameter("@bez", Beschreibung), ds.GetNewParameter("@kurz", Kurzbeschreibung),
                                ds.GetNewParameter("@von", Von.Date), ds.GetNewParameter("@bis", Bis.Date), ds.GetNewParameter("@dauer", Dauer),
                                ds.GetNewParameter("@min", TeilnehmerMin), ds.GetNewParameter("@max", TeilnehmerMax), ds.GetNewParameter("@ort", Seminarort),
                                ds.GetNewParameter("@zeit", Zeitangabe), ds.GetNewParameter("@trainer", Trainer), ds.GetNewParameter("@preis", Preis),
                                ds.GetNewParameter("@anm", Anmerkung), ds.GetNewParameter("@inaktiv", Inaktiv), ds.GetNewParameter("@added", AddedDates))
            ' Read directly after the insert so the id belongs to this date.
            TerminAutoid = LastInsertId(ds)
            Return True
        End Function

        Public Shared Function UpdateTerminByTerminAutoid(ByVal ds As TORTERIODataSource, ByVal TerminAutoid As Integer, ByVal Beschreibung As String, ByVal Von As Date, ByVal Bis As Date,
                                                          ByVal Dauer As Integer, ByVal TeilnehmerMin As Integer, ByVal TeilnehmerMax As Integer, ByVal Zeitangabe As String,
                                                          ByVal Seminarort As String, ByVal UID As Integer, ByVal Inaktiv As Boolean, ByVal Trainer As String, ByVal Preis As Double,
                                                          ByVal Anmerkung As String, ByVal Kurzbeschreibung As String, ByVal AddedDates As String) As Boolean
            ' The parameter order differs from InsertTermin: Zeitangabe comes before Seminarort
            ' here, so callers must watch the positions. isoeffentlich, kursid and isoeffentlich
            ' keep their stored values. A price of 0 again becomes NULL.
            Return ds.ExcecuteNonQuery("update T_EVM_TERMIN set terminbeschreibung = @bez, Kurzbeschreibung = @kurz, terminvon = @von, terminbis = @bis, dauer = @dauer," & vbNewLine &
                                       "teilnehmermin = @min, teilnehmermax = @max, seminarort = @ort, zeitangabe = @zeit, trainer = @trainer, terminpreis = nullif(@preis, 0)," & vbNewLine &
                                       "Anmerkung = @anm, inaktiv = @inaktiv, AddedDates = @added, geaendertvon = @uid where autoid = @id",
                                       ds.GetNewParameter("@bez", Beschreibung), ds.GetNewParameter("@kurz", Kurzbeschreibung), ds.GetNewParameter("@von", Von.Date),
                                       ds.GetNewParameter("@bis", Bis.Date), ds.GetNewParameter("@dauer", Dauer), ds.GetNewParameter("@min", TeilnehmerMin),
                                       ds.GetNewParameter("@max", TeilnehmerMax), ds.GetNewParameter("@ort", Seminarort), ds.GetNewParameter("@zeit", Zeitangabe),
                                       ds.GetNewParameter("@trainer", Trainer), ds.GetNewParameter("@preis", Preis), ds.GetNewParameter("@anm", Anmerkung),
                                       ds.GetNewParameter("@inaktiv", Inaktiv), ds.GetNewParameter("@added", AddedDates), ds.GetNewParameter("@uid", UID),
                                       ds.GetNewParameter("@id", TerminAutoid)) > 0
        End Function

        Public Shared Function DeleteTerminByAutoid(ByVal ds As TORTERIODataSource, ByVal TerminAutoid As Integer) As Boolean
            ' Deletes only the T_EVM_TERMIN row itself.
            Return ds.ExcecuteNonQuery("delete from T_EVM_TERMIN where autoid = @id", ds.GetNewParameter("@id", TerminAutoid)) > 0
        End Function

        ''' <summary>Copies the date into the same course; NeueTerminAutoid returns the copy's id.</summary>
        Public Shared Sub CopyTermin(ByVal ds As TORTERIODataSource, ByVal TerminAutoid As Integer, ByRef NeueTerminAutoid As Integer)
            ' The copy takes every column in TERMINFELDER, including course, price, inactive flag,
            ' public flag and AddedDates. Days and sessions are not copied by this statement. An
            ' unknown id copies nothing, and the id read back then belongs to no copy.
            ds.ExcecuteNonQuery("insert into T_EVM_TERMIN (" & TERMINFELDER & ") select " & TERMINFELDER & " from T_EVM_TERMIN where autoid = @id", ds.GetNewParameter("@id", TerminAutoid))
            NeueTerminAutoid = LastInsertId(ds)
        End Sub

        ''' <summary>The other dates of the course, to choose (Check) those whose participants are shown beside.</summary>
        Public Shared Function GetTermine(ByVal ds As TORTERIODataSource, ByVal KursAutoid As Integer, ByVal TerminAutoid As Integer) As DataTable
            ' The date itself is left out. The query has no sel column, so MitCheck leaves every
            ' Check False.
            Return MitCheck(ds.RunQuery("select autoid as TerminID, terminbeschreibung as Terminbeschreibung from T_EVM_TERMIN where kursid = @kursid and autoid <> @tid order by terminvon",
                                        ds.GetNewParameter("@kursid", KursAutoid), ds.GetNewParameter("@tid", TerminAutoid)))
        End Function

        ''' <summary>Marks dates that have ended inactive, and courses whose dates have all ended.</summary>
        Public Shared Sub SetInAktivByDate(ByVal ds As TORTERIODataSource)
            ' A date ending today stays active; only dates that ended before today are set
            ' inactive.
            ds.ExcecuteNonQuery("update T_EVM_TERMIN set inaktiv = 1 where inaktiv = 0 and terminbis < curdate()")
            ' A course is set inactive only when it has at least one date and none ends today or
            ' later. A course without any dates stays active.
            ds.ExcecuteNonQuery("update T_EVM_KURSE k set inaktiv = 1 where inaktiv = 0 and exists (select 1 from T_EVM_TERMIN t where t.kursid = k.autoid)" & vbNewLine &
                                "and not exists (select 1 from T_EVM_TERMIN t where t.kursid = k.autoid and t.terminbis >= curdate())")
        End Sub

        ''' <summary>The ids of the dates whose participants are shown beside this one ("12,15"), or "".</summary>
        Public Shared Function GetAddedDatesToTermin(ByVal ds As TORTERIODataSource, ByVal TerminAutoid As Integer) As String
            ' coalesce turns a NULL into "", and FirstRow's Nothing for an unknown id also becomes
            ' "", so callers always get a string.
            Dim dr As DataRow = FirstRow(ds.RunQuery("select coalesce(AddedDates, '') from T_EVM_TERMIN where autoid = @id", ds.GetNewParameter("@id", TerminAutoid)))
            Return If(dr Is Nothing, "", dr(0).ToString)
        End Function

        Public Shared Function GetTerminKurzbeschreibung(ByVal ds As TORTERIODataSource, ByVal TerminAutoid As Integer) As String
            ' A NULL Kurzbeschreibung arrives as DBNull, whose ToString is "".
            Dim dr As DataRow = FirstRow(ds.RunQuery("select Kurzbeschreibung from T_EVM_TERMIN where autoid = @id", ds.GetNewParameter("@id", TerminAutoid)))
            Return If(dr Is Nothing, "", dr(0).ToString)
        End Function
#End Region

#Region "Tage"
        ''' <summary>The days of a date (AutoID, Datum as dd.MM.yyyy).</summary>
        Public Shared Function GetTageZuTermin(ByVal ds As TORTERIODataSource, ByVal TerminAutoid As Integer) As DataTable
            ' Sorting is done in SQL on the real date. Datum comes back as dd.MM.yyyy text, and
            ' sorting that text would not follow calendar order.
            Return ds.RunQuery("select autoid as AutoID, date_format(datum, '%d.%m.%Y') as Datum from T_EVM_TERMIN_TAG where terminid = @tid order by datum", ds.GetNewParameter("@tid", TerminAutoid))
        End Function

        Public Shared Function GetDatumTerminZuw(ByVal ds As TORTERIODataSource, ByVal KursAutoid As Integer, ByVal TerminAutoid As Integer) As DataTable
            ' Returns the raw datum for computing alongside datumausgabe for display.
            Return ds.RunQuery("select autoid, datum, date_format(datum, '%d.%m.%Y') as datumausgabe from T_EVM_TERMIN_TAG where kursid = @kursid and terminid = @tid order by datum",
                               ds.GetNewParameter("@kursid", KursAutoid), ds.GetNewParameter("@tid", TerminAutoid))
        End Function

        Public Shared Function InsertDatumTermin(ByVal ds As TORTERIODataSource, ByVal KursAutoid As Integer, ByVal TerminAutoid As Integer, ByVal Datum As Date) As Boolean
            ' .Date drops the time. Inserting the same day twice gives two rows.
            Return ds.ExcecuteNonQuery("insert into T_EVM_TERMIN_TAG (kursid, terminid, datum) values (@kursid, @tid, @datum)",
                                       ds.GetNewParameter("@kursid", KursAutoid), ds.GetNewParameter("@tid", TerminAutoid), ds.GetNewParameter("@datum", Datum.Date)) > 0
        End Function

        Public Shared Function DeleteDatumTerminZuw(ByVal ds As TORTERIODataSource, ByVal Autoid As Integer) As Boolean
            ' Deletes only the day row itself.
            Return ds.ExcecuteNonQuery("delete from T_EVM_TERMIN_TAG where autoid = @id", ds.GetNewParameter("@id", Autoid)) > 0
        End Function
#End Region

#Region "Sessions"
        ''' <summary>The sessions of a day of a date; rows added to the table belong to that day.</summary>
        Public Shared Function GetSessionListe(ByVal ds As TORTERIODataSource, ByVal TerminAutoid As Integer, ByVal TagID As Integer) As DataTable
            ' Vortragender shows the person's name when vortragender_pnr matches a person after
            ' trailing ';' are trimmed, e.g. "123;" is looked up as "123". Otherwise it shows the
            ' free text. Sessions without a time have a NULL zeitvon and sort first in MySQL.
            Dim dt As DataTable = ds.RunQuery("select s.*, s.autoid as SessionId, coalesce(rtrim(p.ident), s.vortragender_text) as Vortragender," & vbNewLine &
                                              "concat(time_format(st.zeitvon, '%H:%i'), ' - ', time_format(st.zeitbis, '%H:%i')) as Zeit from T_EVM_SESSION s" & vbNewLine &
                                              "left join T_FMS_PERSON p on p.pnr = trim(trailing ';' from s.vortragender_pnr) left join T_EVM_SESSIONTIME st on st.autoid = s.sessiontimeid" & vbNewLine &
                                              "where s.terminid = @tid and s.tagid = @tagid order by st.zeitvon, s.autoid",
                                              ds.GetNewParameter("@tid", TerminAutoid), ds.GetNewParameter("@tagid", TagID))
            ' Rows added to the returned table, for instance by the grid, get this tagid by
            ' default. InsertUpdateSession saves tagid from the row.
            dt.Columns("tagid").DefaultValue = TagID
            Return dt
        End Function

        Public Shared Sub InsertUpdateSession(ByVal ds As TORTERIODataSource, ByVal dr As DataRow, ByVal TerminAutoid As Integer, ByVal IsNew As Boolean)
            ' terminid is overwritten so the row always belongs to the date passed in.
            dr("terminid") = TerminAutoid
            ' IsNew chooses insert or update. The update key is SessionId, the alias of autoid
            ' from GetSessionListe. The row must hold all 13 listed columns.
            SaveRow(ds, "T_EVM_SESSION", If(IsNew, Nothing, dr("SessionId")), dr, "terminid", "tagid", "name", "kategorien", "zuskategorien", "beschreibung", "ort",
                    "maxteilnehmer", "maxteilnehmerpassiv", "vortragender_pnr", "vortragender_text", "isvortragenderextern", "sessiontimeid")
            ' Writing the new id back means a later save of the same row with IsNew False updates
            ' it instead of inserting a second session.
            If IsNew Then dr("SessionId") = LastInsertId(ds)
        End Sub

        Public Shared Sub DeleteSession(ByVal ds As TORTERIODataSource, ByVal SessionId As Integer)
            ' Deletes only the session row itself.
            ds.ExcecuteNonQuery("delete from T_EVM_SESSION where autoid = @id", ds.GetNewParameter("@id", SessionId))
        End Sub

        ''' <summary>The session times of a day (AutoId, ZeitVon, ZeitBis, Zeit as "09:00 - 10:30").</summary>
        Public Shared Function GetSessionTime(ByVal ds As TORTERIODataSource, ByVal TagID As Integer) As DataTable
            ' Zeit reads e.g. "09:00 - 10:30".
            Return ds.RunQuery("select st.*, concat(time_format(zeitvon, '%H:%i'), ' - ', time_format(zeitbis, '%H:%i')) as Zeit from T_EVM_SESSIONTIME st where tagid = @tagid order by zeitvon",
                               ds.GetNewParameter("@tagid", TagID))
        End Function

        Public Shared Sub InsertUpdateSessionTime(ByVal ds As TORTERIODataSource, ByVal row As DataRow, ByVal TagID As Integer)
            ' tagid is set from the argument, overriding whatever the row held.
            row("tagid") = TagID
            ' A DBNull autoid marks an unsaved row and leads to an insert; any other value updates
            ' that row.
            SaveRow(ds, "T_EVM_SESSIONTIME", If(IsDBNull(row("autoid")), Nothing, row("autoid")), row, "tagid", "zeitvon", "zeitbis")
            ' The id is written back, so saving the same row again becomes an update.
            If IsDBNull(row("autoid")) Then row("autoid") = LastInsertId(ds)
        End Sub

        Public Shared Sub DeleteSessionTime(ByVal ds As TORTERIODataSource, ByVal row As DataRowView)
            ' The row of a time never saved has a DBNull autoid, which becomes NULL in SQL and
            ' matches no row.
            ds.ExcecuteNonQuery("delete from T_EVM_SESSIONTIME where autoid = @id", ds.GetNewParameter("@id", row("autoid")))
        End Sub

        ''' <summary>
        ''' The categories of a table (T_EVM_Kategorien or T_EVM_KategorienZus); Check marks those in
        ''' SelectedValues, a list of quoted names as "'A','B''s'".
        ''' </summary>
        Public Shared Function GetAllKategorien(ByVal ds As TORTERIODataSource, ByVal SelectedValues As String, ByVal Tabelle As String) As DataTable
            ' Each name is quoted and its quotes doubled before find_in_set searches the comma
            ' list. Example: B's becomes 'B''s' and matches the second item of "'A','B''s'".
            ' find_in_set splits on commas, so a name containing a comma never matches. Tabelle is
            ' pasted into the SQL text as given.
            Return MitCheck(ds.RunQuery("select autoid as AutoId, bezeichnung as Bezeichnung, find_in_set(concat('''', replace(bezeichnung, '''', ''''''), ''''), @sel) > 0 as sel" & vbNewLine &
                                        "from " & Tabelle & " order by bezeichnung", ds.GetNewParameter("@sel", SelectedValues)))
        End Function
#End Region

#Region "Teilnehmer"
        ''' <summary>
        ''' The persons and companies assigned to a date (StatusID 0: all, else those with this
        ''' status), with person, status, hotel and billing company.
        ''' </summary>
        Public Shared Function GetTeilnehmerAlle(ByVal ds As TORTERIODataSource, ByVal TerminAutoid As Integer, ByVal StatusID As Integer) As DataTable
            ' Ident is the person's name, or the company name for company rows. IdentMitAnzahl
            ' adds the count, e.g. "Firma (5)". concat_ws skips NULLs: Rabatt 10 with Einheit "%"
            ' gives "10 %", with NULL Einheit just "10". Status, person, hotel and companies are
            ' left joins, so missing ones give NULL; the course is an inner join.
            Return ds.RunQuery("select z.*, z.autoid as autoidzuw, s.statusbez, coalesce(rtrim(p.ident), f.firma) as Ident," & vbNewLine &
                               "coalesce(rtrim(p.ident), concat(f.firma, ' (', coalesce(z.firmenanzahl, 0), ')')) as IdentMitAnzahl," & vbNewLine &
                               "p.vnam, p.fnam, p.akgrk as AKGRK, p.akgrk as Titel, p.titel2 as Titel2, p.dstnrzk, k.kurzbez as kurskurz," & vbNewLine &
                               "h.Name as Unterkunft, rtrim(hb.ident) as HotelBegleitung, concat_ws(' ', z.Rabatt, z.Einheit) as RabattEinheit," & vbNewLine &
                               "rf.firma as rechnungsfirma, rf.adresse as Rechnungsadresse, rf.plz, rf.ort, rf.uidnummer, 'Personendetails' as details, 'Dokumente' as dokumente" & vbNewLine &
                               "from " & ZUW & " z join T_EVM_KURSE k on k.autoid = z.kursid left join T_EVM_STATUS s on s.autoid = z.statusid" & vbNewLine &
                               "left join T_FMS_PERSON p on p.pnr = z.pnr left join T_FMS_FIRMA f on f.autoid = z.firmenid left join T_FMS_FIRMA rf on rf.autoid = z.firmenidrechnung" & vbNewLine &
                               "left join T_EVM_HOTEL h on h.LiegID = z.LiegId_Hotel left join T_FMS_PERSON hb on hb.pnr = z.HotelBegleitungPNR" & vbNewLine &
                               "where z.terminid = @tid and (@status = 0 or z.statusid = @status) order by Ident",
                               ds.GetNewParameter("@tid", TerminAutoid), ds.GetNewParameter("@status", StatusID))
        End Function

        ''' <summary>The names of the persons of a PNR list ("12,34") assigned to a date.</summary>
        Public Shared Function GetTeilnehmerFromSession(ByVal ds As TORTERIODataSource, ByVal TerminAutoid As Integer, ByVal PNRs As String) As DataTable
            ' find_in_set splits only on commas, so "12,34" matches both, but with "12, 34" the
            ' second entry " 34" matches nothing.
            Return ds.RunQuery("select rtrim(p.ident) as Name from " & ZUW & " z join T_FMS_PERSON p on p.pnr = z.pnr where z.terminid = @tid and find_in_set(z.pnr, @pnrs) order by Name",
                               ds.GetNewParameter("@tid", TerminAutoid), ds.GetNewParameter("@pnrs", PNRs))
        End Function

        Public Shared Function GetPersonenzuTermin(ByVal ds As TORTERIODataSource, ByVal TerminAutoid As Integer) As DataTable
            ' The inner join on pnr leaves out company rows. A person with several entries on the
            ' date, e.g. a cancelled and a new one, appears once per entry.
            Return ds.RunQuery("select p.pnr, rtrim(p.ident) as ident from " & ZUW & " z join T_FMS_PERSON p on p.pnr = z.pnr where z.terminid = @tid", ds.GetNewParameter("@tid", TerminAutoid))
        End Function

        ''' <summary>
        ''' The persons assigned to courses (StatusID 0: any status). Above GroupLevel 100 once per
        ''' course responsible (kursverantwortlicher), by which the caller filters; else once each.
        ''' </summary>
        Public Shared Function GetPersUebersichtAlle(ByVal ds As TORTERIODataSource, ByVal GroupLevel As Integer, ByVal StatusID As Integer) As DataTable
            ' distinct collapses rows. At GroupLevel 100 or below kursverantwortlicher is always
            ' '', so each person appears once. Above 100, a person in two courses with different
            ' responsibles appears twice, once per responsible.
            Return ds.RunQuery("select distinct p.pnr, rtrim(p.ident) as ident, p.orgbez, p.dstnrzk, 'Personendetails' as details, 'Dokumente' as dokumente," & vbNewLine &
                               "if(@level > 100, k.kursverantwortlicher, '') as kursverantwortlicher" & vbNewLine &
                               "from " & ZUW & " z join T_FMS_PERSON p on p.pnr = z.pnr join T_EVM_KURSE k on k.autoid = z.kursid" & vbNewLine &
                               "where (@status = 0 or z.statusid = @status) order by ident", ds.GetNewParameter("@level", GroupLevel), ds.GetNewParameter("@status", StatusID))
        End Function

        ''' <summary>
        ''' The waiting list: entries with status Warteliste of persons who have no entry with
        ''' StatusNicht (e.g. Nominiert) in the same course.
        ''' </summary>
        Public Shared Function GetWartelisteAlle(ByVal ds As TORTERIODataSource, ByVal StatusNicht As Integer) As DataTable
            ' Example: with StatusNicht = Nominiert, a person waiting for course 5 who is already
            ' nominated for a date of course 5 is left out.
            Return ds.RunQuery("select z.autoid as zuwid, z.kursid, z.terminid, k.langbez as kurslang, z.pnr, rtrim(p.ident) as ident, u.name as `User`," & vbNewLine &
                               "p.orgbez, p.dstnrzk, s.statusbez as Statusbez, p.ausdat from " & ZUW & " z join T_EVM_KURSE k on k.autoid = z.kursid" & vbNewLine &
                               "left join T_FMS_PERSON p on p.pnr = z.pnr left join ixuser u on u.pnr = z.pnr left join T_EVM_STATUS s on s.autoid = z.statusid" & vbNewLine &
                               "where z.statusid = @wl and not exists (select 1 from " & ZUW & " n where n.kursid = z.kursid and n.pnr = z.pnr and n.statusid = @nicht)" & vbNewLine &
                               "order by kurslang, ident", ds.GetNewParameter("@wl", CInt(Status.Warteliste)), ds.GetNewParameter("@nicht", StatusNicht))
        End Function

        ''' <summary>The courses and dates a person is assigned to, newest first.</summary>
        Public Shared Function GetPersInfoByPNR(ByVal ds As TORTERIODataSource, ByVal PNR As String) As DataTable
            ' The date is a left join, so entries without a date still appear. Their NULL
            ' terminvon sorts last in descending order.
            Return ds.RunQuery("select k.grpid, k.langbez, t.terminbeschreibung, s.statusbez, t.terminvon as terminvonSort, t.terminbis as terminbisSort" & vbNewLine &
                               "from " & ZUW & " z join T_EVM_KURSE k on k.autoid = z.kursid left join T_EVM_TERMIN t on t.autoid = z.terminid" & vbNewLine &
                               "left join T_EVM_STATUS s on s.autoid = z.statusid where z.pnr = @pnr order by t.terminvon desc", ds.GetNewParameter("@pnr", PNR))
        End Function

        ''' <summary>Saves what FEditTeilnehmer edits in the participant's row.</summary>
        Public Shared Sub UpdateTeilnehmerInfos(ByVal ds As TORTERIODataSource, ByVal drv As DataRowView)
            ' This is always an update keyed by the row's autoid. Every listed column must exist
            ' in drv, as the z.* of GetTeilnehmerAlle provides.
            SaveRow(ds, ZUW, drv("autoid"), drv, "eingangsdatum", "Hotel", "LiegId_Hotel", "HotelDoppelbelegung", "HotelBegleitungPNR", "Begleitperson", "BegleitpersonPNR",
                    "Begleitpersonen", "BegleitpersonAnmerkung", "RechnungGesendet", "HatRabatt", "Rabatt", "Einheit", "MailBestaetigung", "Partnerfirma", "GewonnenDurch",
                    "bemerkung", "Rechnungsemail", "Allergene", "BilduTonmittschnitt")
        End Sub

        ''' <summary>Saves what FUebersichtZuw edits in an assignment row.</summary>
        Public Shared Sub UpdateZuwByZuwAutoID(ByVal ds As TORTERIODataSource, ByVal row As DataRow)
            ' Also an update keyed by autoid. Only status, company count, AZ, entry date and price
            ' are written.
            SaveRow(ds, ZUW, row("autoid"), row, "statusid", "firmenanzahl", "AZ", "eingangsdatum", "preis")
        End Sub

        Public Shared Function DeletePnrFirmaZuw(ByVal ds As TORTERIODataSource, ByVal Autoid As Integer) As Boolean
            ' Deletes the single assignment row with this id.
            Return ds.ExcecuteNonQuery("delete from " & ZUW & " where autoid = @id", ds.GetNewParameter("@id", Autoid)) > 0
        End Function

        ''' <summary>
        ''' Assigns the ticked persons of the grid (colCHK, colpnr) to the date, as nominated or, with
        ''' AufWarteliste, on the waiting list. With AusWarteliste a person's waiting entry of the
        ''' course (Keine Zuweisung or Warteliste) is moved to the date instead.
        ''' </summary>
        Public Shared Function InsertTeilnehmerZuTermin(ByVal ds As TORTERIODataSource, ByVal dg As DataGridView, ByVal KursAutoid As Integer, ByVal TerminAutoid As Integer,
                                                        ByVal AusWarteliste As Boolean, ByVal AufWarteliste As Boolean) As Boolean
            ' One status for every ticked row of this call.
            Dim statusid As Status = If(AufWarteliste, Status.Warteliste, Status.Nominiert)
            For Each row As DataGridViewRow In dg.Rows
                If row.Cells("colCHK").Value = True Then
                    Dim pnr As Object = row.Cells("colpnr").Value
                    ' limit 1 moves only one waiting entry of the person, keeping its other
                    ' values. If no entry was updated, the person falls through to a fresh
                    ' assignment below.
                    If AusWarteliste AndAlso ds.ExcecuteNonQuery("update " & ZUW & " set terminid = @tid, statusid = @status where kursid = @kursid and pnr = @pnr and statusid in (@kz, @wl) limit 1",
                                                                 ds.GetNewParameter("@tid", TerminAutoid), ds.GetNewParameter("@status", CInt(statusid)), ds.GetNewParameter("@kursid", KursAutoid),
                                                                 ds.GetNewParameter("@pnr", pnr), ds.GetNewParameter("@kz", CInt(Status.KeineZuweisung)),
                                                                 ds.GetNewParameter("@wl", CInt(Status.Warteliste))) > 0 Then Continue For
                    ' Without a moved entry a new row is inserted. A person already on the date
                    ' and not cancelled is skipped by ZuweisungEinfuegen.
                    ZuweisungEinfuegen(ds, TerminAutoid, pnr, Nothing, Nothing, statusid)
                End If
            Next
            ' Always True; errors come as exceptions, and rows handled before an exception remain
            ' saved.
            Return True
        End Function

        ''' <summary>Assigns the ticked companies of the grid (colCHK, colfirmenId) with their number of employees.</summary>
        Public Shared Function InsertFirmaZuTermin(ByVal ds As TORTERIODataSource, ByVal dg As DataGridView, ByVal KursAutoid As Integer, ByVal TerminAutoid As Integer, ByVal Anzahl As String) As Boolean
            For Each row As DataGridViewRow In dg.Rows
                If row.Cells("colCHK").Value = True Then
                    ' A non-numeric Anzahl makes CInt throw at the first ticked row, so nothing is
                    ' assigned in that call.
                    ZuweisungEinfuegen(ds, TerminAutoid, Nothing, row.Cells("colfirmenId").Value, CInt(Anzahl), Status.Nominiert)
                End If
            Next
            Return True
        End Function

        ''' <summary>
        ''' Assigns the participant of the row (an empty BegleitPNR), else that companion, to another
        ''' date as nominated.
        ''' </summary>
        Public Shared Function InsertDataToTermin(ByVal ds As TORTERIODataSource, ByVal drv As DataRowView, ByVal TerminAutoid As Integer, ByVal BegleitPNR As String) As Boolean
            ' In Visual Basic, Nothing = "" is True, so a BegleitPNR of Nothing also assigns the
            ' row's own participant.
            If BegleitPNR = "" Then
                ' Company and count are taken over; the status always starts as Nominiert on the
                ' new date.
                ZuweisungEinfuegen(ds, TerminAutoid, drv("pnr"), drv("firmenid"), drv("firmenanzahl"), Status.Nominiert)
            Else
                ZuweisungEinfuegen(ds, TerminAutoid, BegleitPNR, Nothing, Nothing, Status.Nominiert)
            End If
            Return True
        End Function

        Public Shared Function GetFirmen(ByVal ds As TORTERIODataSource) As DataTable
            ' chk is the string 'false', not a Boolean.
            Return ds.RunQuery("select autoid as FirmenId, firma as Firma, plz, ort, adresse, 'false' as chk from T_FMS_FIRMA order by firma")
        End Function

        ''' <summary>The status rows of a status type (Eventmanagement: "3").</summary>
        Public Shared Function GetStatusAlle(ByVal ds As TORTERIODataSource, ByVal StatusTyp As String) As DataTable
            ' Rows are ordered by autoid. The id is given twice, as autoid and as StatusID.
            Return ds.RunQuery("select autoid, autoid as StatusID, statusbez from T_EVM_STATUS where statustyp = @typ order by autoid", ds.GetNewParameter("@typ", StatusTyp))
        End Function
#End Region

#Region "Hotels"
        Public Shared Function LoadHotelCombo(ByVal ds As TORTERIODataSource) As DataTable
            ' Lists every hotel by name, with LiegID as its key.
            Return ds.RunQuery("select LiegID, Name from T_EVM_HOTEL order by Name")
        End Function

        ''' <summary>
        ''' Who can share a room with the person: the other persons assigned to the course and the
        ''' person's companions (PNR list "12,34").
        ''' </summary>
        Public Shared Function LoadHotelBegleitungen(ByVal ds As TORTERIODataSource, ByVal KursAutoid As Integer, ByVal PNR As String, ByVal BegleitPNRs As String) As DataTable
            ' The course filter covers every date of the course. The person is always left out,
            ' even when listed among the companions.
            Return ds.RunQuery("select p.pnr as PNR, rtrim(p.ident) as Ident from T_FMS_PERSON p where p.pnr <> @pnr" & vbNewLine &
                               "and (p.pnr in (select z.pnr from " & ZUW & " z where z.kursid = @kursid) or find_in_set(p.pnr, @begl)) order by Ident",
                               ds.GetNewParameter("@pnr", PNR), ds.GetNewParameter("@kursid", KursAutoid), ds.GetNewParameter("@begl", BegleitPNRs))
        End Function

        ''' <summary>The persons of the course with a hotel (HotelName, PNR, HotelBegleitungPNR).</summary>
        Public Shared Function LoadDatenHotelZimmer(ByVal ds As TORTERIODataSource, ByVal KursAutoid As Integer) As DataTable
            ' Only person entries that have a hotel and whose LiegId_Hotel matches a hotel are
            ' listed. distinct removes repeats from several dates.
            Return ds.RunQuery("select distinct h.Name as HotelName, z.pnr as PNR, z.HotelBegleitungPNR from " & ZUW & " z join T_EVM_HOTEL h on h.LiegID = z.LiegId_Hotel" & vbNewLine &
                               "where z.kursid = @kursid and z.Hotel = 1 and z.pnr is not null", ds.GetNewParameter("@kursid", KursAutoid))
        End Function

        ''' <summary>Books the hotel for the persons of a PNR list ("12,34") in their assignments to the course.</summary>
        Public Shared Sub UpdateHotelForPersonen(ByVal ds As TORTERIODataSource, ByVal HotelID As Integer, ByVal PNRs As String, ByVal TerminAutoid As Integer, ByVal KursAutoid As Integer)
            ' The update covers every assignment of these persons in the course, on any date. It
            ' sets the Hotel flag as well as the hotel id.
            ds.ExcecuteNonQuery("update " & ZUW & " set Hotel = 1, LiegId_Hotel = @hotel where kursid = @kursid and find_in_set(pnr, @pnrs)",
                                ds.GetNewParameter("@hotel", HotelID), ds.GetNewParameter("@kursid", KursAutoid), ds.GetNewParameter("@pnrs", PNRs))
        End Sub
#End Region

        ''' <summary>Registers the document category of the plug-in unless it exists.</summary>
        Public Shared Sub AddDocCat(ByVal ds As TORTERIODataSource, ByVal Name As String)
            ' Selecting from dual with not exists inserts the name only when no row has it yet, so
            ' repeated calls add it once.
            ds.ExcecuteNonQuery("insert into ixdoccat (name) select @name from dual where not exists (select 1 from ixdoccat where name = @name)", ds.GetNewParameter("@name", Name))
        End Sub

    End Class

End Namespace
