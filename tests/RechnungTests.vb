Imports TORTERIO

Public Class RechnungTests
    ''' <summary>
    ''' Key of the property that holds the invoice folder; Ordner(Pfad) gives the folder whose file
    ''' names and contents the tests check.
    ''' </summary>
    Const Pfad As String = "RKVView.Eventmanagement.SavePathRechnung"

    ''' <summary>
    ''' Answers the invoice-number dialog that the context menu opens. It asserts the proposed
    ''' number, overwrites it with neu unless neu is 0, and confirms with Button1.
    ''' </summary>
    Private Shared Sub Rechnung(p As Plugin, nummer As Integer, Optional neu As Integer = 0)
        Plugin.Modal(Sub() p.Main.cmnuRechnung.PerformClick(),
                     Sub(f)
                         Dim r = CType(f, Rechnungscount)
                         Assert.Equal(nummer, r.NumericUpDown1.Value)
                         If neu <> 0 Then r.NumericUpDown1.Value = neu
                         r.Button1.PerformClick()
                     End Sub)
    End Sub

    <Fact>
    Public Sub WritesInvoicePerTickedParticipant()
        Using p As New Plugin
            Dim d = Ordner(Pfad)
            Tick(p, "1002")
            Rechnung(p, 101)
            ' The expected name is today's date as yyyyMMdd, then the invoice number 101, then
            ' company, course and person parts joined by underscores, with the .doc extension.
            Dim n = Now.ToString("yyyyMMdd") & "101_MusterBauGmbH_AWS_MayrBernhard.doc"
            Assert.Equal({n}, Namen(d))
            Dim s = File.ReadAllText(Path.Combine(d, n)).Replace(vbCr, "")
            Assert.Contains("Muster Bau GmbH" & vbLf & "Hafenstraße 12" & vbLf & "4020 Linz" & vbLf & "UID: ATU12345678", s)
            Assert.Contains("E-Mail: bernhard.mayr@example.com", s)
            Assert.Contains("Kosten: EUR 450,00", s)
            Assert.Contains("Die Daten im Dokument wurden geändert", Meldung())
        End Using
    End Sub

    <Fact>
    Public Sub NumbersOnFromTodaysInvoicesAndStopsAtAnExistingFile()
        Using p As New Plugin
            Dim d = Ordner(Pfad)
            File.WriteAllText(Path.Combine(d, Now.ToString("yyyyMMdd") & "000_X.doc"), "") ' 1 is below the box's range: 101 is proposed
            Tick(p, "1002")
            Rechnung(p, 101)
            Meldung()
            For n = 102 To 120 ' the number follows the highest, in whatever order the folder lists them
                File.WriteAllText(Path.Combine(d, Now.ToString("yyyyMMdd") & n & "_X.doc"), "")
            Next
            Tick(p, "1002", "1004")
            ' The dialog proposes 121, one past the highest of today's files (101 to 120).
            ' Overriding the proposal with 101 names a file that already exists, so the save is
            ' refused.
            Rechnung(p, 121, 101)
            Assert.Contains("Speichern NICHT möglich da es das Dokument bereits gibt.", Meldung())
            ' There are 21 files: the 000 seed, invoice 101, and the 19 files written for 102 to
            ' 120. The refused save added none.
            Assert.Equal(21, Namen(d).Length)
        End Using
    End Sub

End Class
