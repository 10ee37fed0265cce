Imports TORTERIO

''' <summary>Ticks participants of date 1 and reads the windows and folders that the letters' jobs write to.</summary>
Friend Module Auswahl
    ''' <summary>Selects course 0's date 0 (date 1 of the seed) and ticks the rows of the given PNRs.</summary>
    Sub Tick(p As Plugin, ParamArray pnrs() As String)
        ' Starting from the root, index 0 and then 0 picks course 0's first date, whose
        ' participants fill dgAnzeige.
        p.SelectNode(0, 0)
        For Each r As DataGridViewRow In p.Main.dgAnzeige.Rows
            ' Every row is set, so a PNR not given is unticked even if an earlier step ticked it;
            ' DataBoundItem is used late-bound here and indexed by column name.
            r.Cells("colCHK").Value = pnrs.Contains(r.DataBoundItem("pnr").ToString)
        Next
    End Sub

    ''' <summary>The text of the last message window with the given title; closes those windows.</summary>
    Function Meldung(Optional title As String = "Information Bestätigungen") As String
        ' ToList copies the matches first, because closing forms below changes OpenForms during
        ' the loop.
        Dim fs = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Text = title).ToList
        ' Last is the most recently opened window with that title; with none open, Last throws and
        ' the test fails.
        Dim s As String = Plugin.Find(Of TextBox)(fs.Last).First.Text
        fs.ForEach(Sub(f) f.Close())
        Return s
    End Function

    ''' <summary>The emptied folder of a save path setting.</summary>
    Function Ordner(key As String) As String
        ' Only files are deleted and subfolders stay; an unset key gives an empty path, which
        ' GetFiles rejects.
        Dim d As String = PropertyService.Get(key, "")
        For Each f In Directory.GetFiles(d)
            File.Delete(f)
        Next
        Return d
    End Function

    Function Namen(dir As String) As String()
        ' Names are sorted so assertions can list them in a fixed order, for example .doc before
        ' .pdf for the same stem.
        Return Directory.GetFiles(dir).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(n) n).ToArray
    End Function

    ''' <summary>Runs the step with the customer setting, restoring it afterwards.</summary>
    Sub MitKunde(kunde As String, stepAction As Action)
        ' The previous value is kept, with TORTERIO when the setting is unset, so Finally can put
        ' it back even when the step throws.
        Dim old As String = PropertyService.Get("RKVView.Costumer", "TORTERIO")
        PropertyService.Set("RKVView.Costumer", kunde)
        Try
            stepAction()
        Finally
            PropertyService.Set("RKVView.Costumer", old)
        End Try
    End Sub
End Module

Public Class BestaetigungTests
    ''' <summary>
    ''' Each test empties this folder first; files left by an earlier test would change what Namen
    ''' returns and could make a run refuse to write over an existing file.
    ''' </summary>
    Const Pfad As String = "RKVView.Eventmanagement.SavePathBestaetigung"

    <Fact>
    Public Sub WritesWordConfirmationPerTickedParticipant()
        Using p As New Plugin
            Dim d = Ordner(Pfad)
            Tick(p, "1003", "1004")
            Plugin.Modal(Sub() p.Main.cmnuBestaetigungWord.PerformClick())
            ' GetSaveFilePfad: with a billing company its first word is appended, without none.
            Assert.Equal({"AWS_GruberClaudia_Alpen.doc", "AWS_WagnerDaniel.doc"}, Namen(d))
            Dim s = File.ReadAllText(Path.Combine(d, "AWS_GruberClaudia_Alpen.doc"))
            ' Carriage returns are removed, so the check holds whether the template uses CRLF or
            ' LF line ends.
            Assert.Contains("Gruber Claudia" & vbLf & "Kurs: Anwenderseminar", s.Replace(vbCr, ""))
            Assert.Contains("Ort: Linz, Design Center", s)
            ' The Word stub replaces only bookmarks looked up through Item, so no [ left means
            ' every bookmark of the template was filled.
            Assert.DoesNotContain("[", s)
            Assert.Contains("Die Bestätigung wurde gespeichert.", Meldung())
        End Using
    End Sub

    <Fact>
    Public Sub PdfLeavesOnlyThePdfAndAnExistingFileIsRefused()
        Using p As New Plugin
            Dim d = Ordner(Pfad)
            Tick(p, "1003")
            Plugin.Modal(Sub() p.Main.cmnuBestaetigungPDF.PerformClick())
            ' No .doc stays in the folder beside the PDF.
            Assert.Equal({"AWS_GruberClaudia_Alpen.pdf"}, Namen(d))
            Assert.Contains("Gruber Claudia", File.ReadAllText(Path.Combine(d, "AWS_GruberClaudia_Alpen.pdf")))
            Meldung()
            ' A Word run for the same participant now adds the .doc next to the PDF.
            Plugin.Modal(Sub() p.Main.cmnuBestaetigungWord.PerformClick())
            Meldung()
            Plugin.Modal(Sub() p.Main.cmnuBestaetigungPDF.PerformClick())
            ' The second PDF run meets an existing document of that name and is refused; the
            ' listing below shows both earlier files still there.
            Assert.Contains("Speichern NICHT möglich da es das Dokument bereits gibt.", Meldung())
            Assert.Equal({"AWS_GruberClaudia_Alpen.doc", "AWS_GruberClaudia_Alpen.pdf"}, Namen(d))
        End Using
    End Sub

    <Fact>
    Public Sub CustomerSettingChoosesTheTemplate()
        Using p As New Plugin
            Dim d = Ordner(Pfad)
            Tick(p, "1003")
            ' With DRARALIO, the confirmation carries the title line and the AZ and department
            ' line of that customer's template.
            MitKunde("DRARALIO", Sub() Plugin.Modal(Sub() p.Main.cmnuBestaetigungWord.PerformClick()))
            Dim s = File.ReadAllText(Path.Combine(d, "AWS_GruberClaudia_Alpen.doc"))
            Assert.Contains("Dr. Gruber Claudia MSc", s)
            Assert.Contains("AZ: Uni Linz, Abteilung: FM-TEC", s)
            Meldung()
            ' Emptied again, so the final check sees only what the next two runs write.
            Ordner(Pfad)
            MitKunde("LORVEMEX", Sub() Plugin.Modal(Sub() p.Main.cmnuBestaetigungWord.PerformClick()))
            ' LORVEMEX is accepted as a customer name, so its message lacks the wrong-name text.
            Assert.DoesNotContain("Kundenname", Meldung())
            MitKunde("ANDERE", Sub() Plugin.Modal(Sub() p.Main.cmnuBestaetigungWord.PerformClick()))
            ' Any other name is refused with the config message; the folder is still empty
            ' afterwards, so neither of these two runs left a file in it.
            Assert.Contains("Es ist kein korrekter Kundenname im ConfigFile eingestellt.", Meldung())
            Assert.Empty(Namen(d))
        End Using
    End Sub

    <Fact>
    Public Sub SendsConfirmationsAndCDayConfirmationsAsPdf()
        Using p As New Plugin
            Dim d = Ordner(Pfad)
            Tick(p, "1002")
            Plugin.Modal(Sub() p.Main.BestätigungenVersendenToolStripMenuItem.PerformClick())
            ' Sending writes the confirmation as a PDF into the same save folder.
            Assert.Equal({"AWS_MayrBernhard_Muster.pdf"}, Namen(d))
            Assert.Contains("Mayr Bernhard" & vbLf & "Kurs: Anwenderseminar", File.ReadAllText(Path.Combine(d, "AWS_MayrBernhard_Muster.pdf")))
            Meldung()
            Plugin.Modal(Sub() p.Main.BestätigungenVersendenPDFCDayToolStripMenuItem.PerformClick())
            ' The C-day run uses the same file name; the folder still holds one file and the
            ' message reports it saved, so this run is not refused because of the existing PDF.
            Assert.Equal({"AWS_MayrBernhard_Muster.pdf"}, Namen(d))
            Assert.Contains("Mayr Bernhard, Muster Bau GmbH", File.ReadAllText(Path.Combine(d, "AWS_MayrBernhard_Muster.pdf")))
            Assert.Contains("Die Bestätigung wurde gespeichert.", Meldung())
        End Using
    End Sub

    <Fact>
    Public Sub WritesCancellationsForDraralioOnly()
        Using p As New Plugin
            Dim d = Ordner(Pfad)
            Tick(p, "1003")
            Plugin.Modal(Sub() p.Main.cmnuAbsageWord.PerformClick())
            Meldung()
            ' Under the default customer setting, the Word cancellation writes nothing.
            Assert.Empty(Namen(d))
            MitKunde("DRARALIO", Sub() Plugin.Modal(Sub() p.Main.cmnuAbsagePDF.PerformClick()))
            Assert.Equal({"AWS_GruberClaudia_Alpen.pdf"}, Namen(d))
            Dim s = File.ReadAllText(Path.Combine(d, "AWS_GruberClaudia_Alpen.pdf"))
            Assert.Contains("Dr. Gruber Claudia MSc", s)
            ' The expected date is today plus 30 days, so date 1 of the freshly loaded seed must
            ' lie 30 days ahead.
            Assert.Contains("Der Kurs Anwenderseminar am " & Now.AddDays(30).ToString("dd.MM.yyyy") & " findet ohne Sie statt.", s)
            ' The PDF run removes its intermediate Word document again, as its message states.
            Assert.Contains("Worddokument wurde wieder entfernt", Meldung())
            MitKunde("DRARALIO", Sub() Plugin.Modal(Sub() p.Main.cmnuAbsageWord.PerformClick()))
            ' The Word run then adds the .doc; its name differs from the PDF's, so it is not
            ' refused.
            Assert.Equal({"AWS_GruberClaudia_Alpen.doc", "AWS_GruberClaudia_Alpen.pdf"}, Namen(d))
            Meldung()
            ' a bookmark missing in the template: Word is quit and the unfinished copy removed
            Ordner(Pfad)
            Dim vorlage = Path.Combine(PlugInLib.PlugInManager.AppDataPath, "Templates", "Absage_DRARALIO.dotx")
            Dim text = File.ReadAllText(vorlage)
            ' Running counts Word stub instances that have not quit yet; it is recorded before the
            ' failing run to compare with the count after it.
            Dim laufend = Word.Application.Running
            ' Without [AZ], the stub's Bookmarks.Item("AZ") throws an ArgumentException, which is
            ' the error checked below.
            File.WriteAllText(vorlage, text.Replace("[AZ]", ""))
            Try
                MitKunde("DRARALIO", Sub() Plugin.Modal(Sub() p.Main.cmnuAbsageWord.PerformClick()))
            Finally
                ' Restored in Finally, so later tests find the full template even when the step
                ' throws.
                File.WriteAllText(vorlage, text)
            End Try
            ' An unchanged count means the failing run quit every Word instance it started.
            Assert.Equal(laufend, Word.Application.Running)
            Assert.Empty(Namen(d))
            Assert.Contains("Die Textmarke AZ", p.Errors.ToString)
            ' Cleared because Dispose asserts that the error log holds no GarlaRen. entry, which
            ' this expected error could otherwise trip.
            p.Errors.GetStringBuilder.Clear()
        End Using
    End Sub

End Class
