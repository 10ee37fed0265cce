' Two menu and button handlers, plus the disposal override of the plugin's main control. The first
' handler walks the display grid and encrypts the PNR of each checked row with the AES password
' and salt. It inserts each pair into T_FMS_PNR_Encrypted unless that PNR is already stored. The
' second handler saves the current width and display order of every column for the user. Any
' exception goes to the shared error handler and ends the loop at that row.
Imports XMLStructure
Imports RKVView.BLL
Imports DRARALIOSecure
Imports Secure.Interface
Imports PlugInLib
Imports PMRuntime.ClientInterface
Imports Secure
Imports CommonUIControls
Imports CommonUIControls.CERedGrid
Imports CommonUIControls.DataGridViewDateTimePickerColumn
Imports TORTERIOObjectLibrary.DocServerBL
Imports TORTERIO.ConfigurationManagement
Imports TORTERIO.ADGV
Imports TORTERIO.Crypto
Imports TORTERIO.BLL

Partial Public Class EVMMain
    Inherits TORTERIO.PlugInLib.AbstractPlugInUC

    'Required by the Windows Form Designer


    Private Sub CDayUsersecToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles CDayUsersecToolStripMenuItem.Click

        'Alle in der DataGridView angehakten PNRs verschlüsselt in die T_FMS_PNR_Encrypted einfügen
        Try


            For Each row As DataGridViewRow In dgAnzeige.Rows
                ' Only rows whose checkbox column is ticked are processed.
                If row.Cells.Item("colCHK").Value = True Then
                    Dim PNR As String = row.Cells.Item("colPNR").Value
                    Dim encrypted As String = TORTERIO.Crypto.AESCrypto.EncryptByPassword(PNR, DecryptPW, DecrypSalt)

                    'Check, ob die PNR bereits in der T_FMS_PNR_Encrypted liegt....
                    Dim sqlCommand As String = "select * from T_FMS_PNR_Encrypted where pnr = '" & Replace(PNR, "'", "''") & "'"
                    ' If any row exists for the PNR, the PNR is skipped regardless of its stored
                    ' encrypted value, so clicking again adds no duplicates.
                    Dim dt As DataTable = m_ds.RunQuery(sqlCommand)
                    If dt.Rows.Count = 0 Then
                        ' A new insert manager per row collects both values and writes one record.
                        Dim insupd As New TORTERIO.BLL.InsertUpateManager(m_ds, "T_FMS_PNR_Encrypted")
                        insupd.AddDataParameter("pnr", PNR)
                        insupd.AddDataParameter("encrypted", encrypted)
                        insupd.PerformInsert()
                    End If

                End If

            Next

            MsgBox("Fehlende PNRs wurden in der T_FMS_PNR_Encrypted eingefügt")

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Speichern der Anmeldelinks in die Tabelle " + vbCrLf + ex.Message, ex)
        End Try

    End Sub


    Private Sub btnSaveView_Click(sender As Object, e As EventArgs) Handles btnSaveView.Click
        Try

            'Hier aktuelle Sicht speichern....
            For Each column As DataGridViewColumn In dgAnzeige.Columns
                ' Each column is saved as a setting keyed by plugin, view, user ID and column
                ' name.
                FMWPFLayer.SaveListenansicht(m_ds, ProvidedName, "Uebersicht", DRARALIOSecurityProvider.CurrentUser.ID, column.Name, "Width", CStr(column.Width))
                ' DisplayIndex is the on-screen position, which changes when the user drags
                ' columns.
                FMWPFLayer.SaveListenansicht(m_ds, ProvidedName, "Uebersicht", DRARALIOSecurityProvider.CurrentUser.ID, column.Name, "Index", CStr(column.DisplayIndex))
            Next

            MsgBox("Speichern der Ansichtseinstellungen erfolgreich", vbInformation)
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Speichern der Ansicht " + vbCrLf + ex.Message, ex)
        End Try
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        ' Designer components are released only on an explicit dispose, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class is disposed in both cases.
        MyBase.Dispose(disposing)
    End Sub

End Class
