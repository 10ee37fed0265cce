' Prepares report data and handles edits and menu actions for the course-participant grid
' dgAnzeige, whose rows are bound to DataRowView items and selected through the colCHK checkbox.
' UpdateReportDataset replaces the data of two named reports, adding QR codes rendered as
' monochrome BMP bytes. Cell edits in four columns are written straight back to T_EVM_KURS_PNR_ZUW
' through m_ds. The menu handlers open a fixed login report or build confirmation documents for
' every ticked row, chosen by the configured customer setting, and then show the collected
' messages in one window.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Windows
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports TORTERIO.QRCode


Imports TORTERIO.PlugInLib
Imports TORTERIO.PlugInLib.Toolbox
Imports TORTERIO.Logger
Imports TORTERIO.BLL.TORTERIO.FMOrt
Imports System.Net.Mail
Imports System.Windows.Controls
Imports TORTERIO.BLL.FMOrt
Imports TORTERIO.BLL
Imports TORTERIO.PMLibrary
Imports System.Data.SqlClient
Imports TORTERIO.BLL.DRARALIO
Imports TORTERIO.Crypto
Imports TORTERIO.XMLStructure

Partial Public Class EVMMain
    Inherits AbstractPlugInUC



    ''' <summary>
    ''' Only two report names are handled; for any other name e.UpdatedData is left as the caller
    ''' set it. The voucher report gets a new table built from grid rows ticked in both colCHK and
    ''' colCHKGutschein, so rows of e.Data are not carried over.
    ''' </summary>
    Private Sub UpdateReportDataset(sender As Object, e As UpdateReportDataSetEventArgs)
        Try
            'Wenns kein Event ist, dann ignorieren
            If e.ReportName = "Anwenderseminar_Gutschein_2024" Then
                e.UpdatedData = e.Data.Copy

                Dim d As New DataTable
                d.Columns.Add("Name", GetType(String))
                d.Columns.Add("Firma", GetType(String))
                d.Columns.Add("FullText", GetType(String))
                d.Columns.Add("QRCode", GetType(Byte()))

                For Each r As DataGridViewRow In dgAnzeige.Rows
                    ' colCHK is compared with the Boolean True, while colCHKGutschein is compared
                    ' as lowercased text, so both "True" and "true" match.
                    If r.Cells("colCHK").Value = True AndAlso r.Cells("colCHKGutschein").Value.ToString.ToLower = "true" Then
                        Dim drv As DataRowView = r.DataBoundItem
                        Dim dr As DataRow = d.NewRow

                        ' The title is used only when AKGRK is not blank after spaces are removed,
                        ' e.g. AKGRK "Dr.", Fnam "Doe", Vnam "Jane" gives "Dr. DOE Jane", and an
                        ' AKGRK of " " gives "DOE Jane".
                        If drv("AKGRK").ToString.Replace(" ", "") <> String.Empty Then
                            dr("Name") = drv("AKGRK").ToString & " " & drv("Fnam").ToString.ToUpper & " " & drv("Vnam").ToString
                        Else
                            dr("Name") = drv("Fnam").ToString.ToUpper & " " & drv("Vnam").ToString
                        End If

                        ' az is preferred, and RechnungsFirma is used when az is DBNull or empty.
                        If Not IsDBNull(drv("az")) AndAlso drv("az").ToString <> String.Empty Then
                            dr("Firma") = drv("az")
                        Else
                            dr("Firma") = drv("RechnungsFirma")
                        End If

                        ' FullText is the QR payload, e.g. "DOE Jane, Example Ltd".
                        dr("FullText") = dr("Name") & ", " & dr("Firma")

                        Dim mCode As System.Drawing.Bitmap = TORTERIO.QRCode.QRCode.GetQRCode(CStr(dr("FullText")), 220, QRCode.BorderSize.default)
                        ' Cloning into Format1bppIndexed stores the code as a monochrome image,
                        ' and the source bitmap is disposed once the copy exists.
                        Dim cloneBitmap As System.Drawing.Bitmap = mCode.Clone(New Rectangle(0, 0, mCode.Width, mCode.Height), PixelFormat.Format1bppIndexed)
                        mCode.Dispose()

                        ' The report column takes raw image bytes, not a Bitmap, so the clone is
                        ' saved as BMP and read back from the stream after rewinding to position
                        ' 0, because Save leaves the position at the end.
                        Dim cStream = New System.IO.MemoryStream
                        cloneBitmap.Save(cStream, System.Drawing.Imaging.ImageFormat.Bmp)
                        Dim bb(cStream.Length) As Byte
                        cStream.Position = 0
                        cStream.Read(bb, 0, bb.Length)
                        cStream.Dispose()
                        dr("QRCode") = bb
                        cloneBitmap.Dispose()

                        d.Rows.Add(dr)
                    End If

                Next
                ' Rows are marked unchanged before the table is handed to the report.
                d.AcceptChanges()
                e.UpdatedData = d
            ElseIf e.ReportName = "Anwenderseminar_PersoenlicheAgenda_2024" Then

                ' The agenda keeps every incoming row and adds the QRCode column to the copy, so
                ' e.Data itself is not altered.
                e.UpdatedData = e.Data.Copy
                Dim d As DataTable = e.UpdatedData

                d.Columns.Add("QRCode", GetType(Byte()))
                ' When no base URL is configured, the copy is still returned, but its QRCode
                ' column stays DBNull in every row.
                Dim sURL = TORTERIO.BLL.FMWebLayer.GetRKVViewWebURL(m_ds)
                If sURL <> String.Empty Then
                    For Each r As DataRow In d.Rows

                        Dim s As String = AESCrypto.EncryptByPassword(CStr(r("PNR")), DecryptPW, DecrypSalt)
                        ' The encrypted PNR is placed in the query string with "+", "=" and "/"
                        ' escaped, e.g. "ab+c/d==" becomes "ab%2Bc%2Fd%3D%3D".
                        s = sURL + "EventMgmt/EventMgmt/PersAgenda?user=" & Replace(Replace(Replace(s, "+", "%2B"), "=", "%3D"), "/", "%2F")

                        ' Same bitmap-to-BMP-bytes steps as the voucher, but with 420 as the size
                        ' argument instead of 220.
                        Dim mCode As System.Drawing.Bitmap = TORTERIO.QRCode.QRCode.GetQRCode(s, 420, QRCode.BorderSize.default)
                        Dim cloneBitmap As System.Drawing.Bitmap = mCode.Clone(New Rectangle(0, 0, mCode.Width, mCode.Height), PixelFormat.Format1bppIndexed)
                        mCode.Dispose()

                        Dim cStream = New System.IO.MemoryStream
                        cloneBitmap.Save(cStream, System.Drawing.Imaging.ImageFormat.Bmp)
                        Dim bb(cStream.Length) As Byte
                        cStream.Position = 0
                        cStream.Read(bb, 0, bb.Length)
                        cStream.Dispose()
                        r("QRCode") = bb
                        cloneBitmap.Dispose()
                    Next
                    d.AcceptChanges()
                    e.UpdatedData = d
                Else
                    MsgBox("Es ist kein Configeintrag vorhanden." & vbNewLine & "Link wurde nicht erstellt", MsgBoxStyle.Information)
                End If
            End If

        Catch ex As Exception
            ' An exception stops the loop, and e.UpdatedData may then hold the unfilled copy.
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Aufbereiten der Berichtsdaten " & vbNewLine & ex.Message, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Saves each edit immediately for the four editable columns only. The value is read from the
    ''' bound row and written as an SQL literal with single quotes doubled, e.g. O'Neil becomes
    ''' 'O''Neil', for the row with the same autoid.
    ''' </summary>
    Private Sub dgAnzeige_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgAnzeige.CellEndEdit

        Try

            ' Negative indexes, such as those for header cells, are skipped.
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                If dgAnzeige.Columns(e.ColumnIndex).Name = "colRabatt" Then

                    Dim drv As DataRowView = dgAnzeige.Rows(e.RowIndex).DataBoundItem
                    Dim sSQL As String = "update T_EVM_KURS_PNR_ZUW set Rabatt='" & drv("rabatt").ToString.Replace("'", "''") & "' where autoid= " & drv("autoid")
                    m_ds.ExcecuteNonQuery(sSQL)
                ElseIf dgAnzeige.Columns(e.ColumnIndex).Name = "colEinheit" Then

                    Dim drv As DataRowView = dgAnzeige.Rows(e.RowIndex).DataBoundItem
                    Dim sSQL As String = "update T_EVM_KURS_PNR_ZUW set einheit='" & drv("einheit").ToString.Replace("'", "''") & "' where autoid= " & drv("autoid")
                    m_ds.ExcecuteNonQuery(sSQL)
                ElseIf dgAnzeige.Columns(e.ColumnIndex).Name = "colBemerkung" Then

                    Dim drv As DataRowView = dgAnzeige.Rows(e.RowIndex).DataBoundItem
                    Dim sSQL As String = "update T_EVM_KURS_PNR_ZUW set bemerkung='" & drv("bemerkung").ToString.Replace("'", "''") & "' where autoid= " & drv("autoid")
                    m_ds.ExcecuteNonQuery(sSQL)
                ElseIf dgAnzeige.Columns(e.ColumnIndex).Name = "colZusatz" Then

                    Dim drv As DataRowView = dgAnzeige.Rows(e.RowIndex).DataBoundItem
                    Dim sSQL As String = "update T_EVM_KURS_PNR_ZUW set zusatzinfo='" & drv("zusatzinfo").ToString.Replace("'", "''") & "' where autoid= " & drv("autoid")
                    m_ds.ExcecuteNonQuery(sSQL)
                End If
            End If

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Speichern(CellEndEdit) " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the "Anwenderseminar_Login" report in its own window with the report picker disabled,
    ''' passing a one-element KEID array and the current user's name.
    ''' </summary>
    Private Sub cmnLoginAS2016_Click(sender As Object, e As EventArgs) Handles cmnLoginAS2016.Click
        Try

            Dim sortedKEID() As String = {"000000-000-000"}
            Dim sReportPath As String = PlugInManager.ReportsPath
            Dim fRep As New TORTERIO.BLL.DRARALIO.FReports(sReportPath, "EVMDirekt", sortedKEID, m_ds.Connection, "", DRARALIOSecurityProvider.CurrentUser.Name, ReportWindowStyle.Window, TORTERIO.BLL.DRARALIO.EnumReportAusgabe.Bildschirm)
            fRep.Filter = TORTERIO.BLL.DRARALIO.FReports.FilterScope.EVMZahlungLogin
            fRep.SelectedReport = "Anwenderseminar_Login"

            fRep.SelectReportEnabled = False

            ' The window is shown before RunReport is called.
            fRep.Show()

            fRep.RunReport()


        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), " " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' For each ticked row, the attachment path is derived from the row and the save path, and a
    ''' PDF confirmation is built by the routine matching the customer setting. Message lines go
    ''' into sMeldung.
    ''' </summary>
    Private Sub BestätigungenVersendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BestätigungenVersendenToolStripMenuItem.Click
        Try

            Dim sMeldung As String = ""

            Dim sTemplatePath = Path.Combine(PlugInManager.AppDataPath, "Templates")
            ' The save folder comes from a property, with a fixed default folder used when the
            ' property is not set.
            Dim sSavePath As String = TORTERIO.PropertyService.Get(Of String)("RKVView.Eventmanagement.SavePathBestaetigung", "D:\tmp\Schulungen")

            sMeldung &= "Beginn Versenden" & vbNewLine
            sMeldung &= "Vorlagepfad: " & sTemplatePath & vbNewLine
            sMeldung &= "Speicherpfad: " & sSavePath & vbNewLine

            For Each r As DataGridViewRow In dgAnzeige.Rows
                If r.Cells("colCHK").Value = True Then
                    Dim drv As DataRowView = r.DataBoundItem

                    ' The per-row Try makes a failure on one row show a message box and lets the
                    ' loop go on with the next row.
                    Try

                        Dim sAttachment As String = GetSaveFilePfad(drv, sSavePath)

                        ' The customer is read per row and defaults to "TORTERIO". For LORVEMEX
                        ' nothing is created. Any other name adds one message line per selected
                        ' row.
                        If TORTERIO.PropertyService.Get(Of String)("RKVView.Costumer", "TORTERIO") = "TORTERIO" Then
                            'TORTERIO
                            If BestaetigungTORTERIO(sTemplatePath, sAttachment, sMeldung, drv, sSavePath, True, "pdf") Then

                            End If

                        Else
                            If TORTERIO.PropertyService.Get(Of String)("RKVView.Costumer", "TORTERIO") = "LORVEMEX" Then

                            ElseIf TORTERIO.PropertyService.Get(Of String)("RKVView.Costumer", "TORTERIO") = "DRARALIO" Then
                                If BestaetigungDRARALIO(sTemplatePath, sAttachment, sMeldung, drv, sSavePath, True, "pdf") Then

                                End If
                            Else
                                sMeldung &= "Es ist kein korrekter Kundenname im ConfigFile eingestellt." & vbNewLine

                            End If

                        End If

                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                End If

            Next
            ' sMeldung already holds the three header lines added before the loop, so this check
            ' is true whenever the code gets this far, and the summary window is shown.
            If sMeldung <> String.Empty Then
                FMCommon.ShowMeldungsFenster(sMeldung, 800, 600, "Information Bestätigungen")
            End If

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Bestätigungen drucken " & vbNewLine & ex.Message, ex)
        End Try
    End Sub


End Class
