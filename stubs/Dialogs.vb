' Stand-ins for the host framework's dialogs and document helpers (TORTERIO.BLL, .Documents, .Persons): plain selection and document dialogs on the seed tables.
Imports System.IO
Imports TORTERIO.XMLStructure
Imports TORTERIO.PlugInLib
Imports TORTERIO.BLL.Documents

Namespace TORTERIO.BLL

    Friend Module DialogParts
        ''' <summary>Adds OK/Cancel at the bottom and a filled grid above them.</summary>
        Function AddGrid(f As Form, withButtons As Boolean) As DataGridView
            Dim dg As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
            f.Controls.Add(dg)
            If withButtons Then AddButtons(f)
            Return dg
        End Function

        Sub AddButtons(f As Form)
            Dim p As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 35, .FlowDirection = FlowDirection.RightToLeft}
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
            Dim cancel As New Button With {.Text = "Abbrechen", .DialogResult = DialogResult.Cancel}
            p.Controls.AddRange({cancel, ok})
            f.Controls.Add(p)
            f.AcceptButton = ok
            f.CancelButton = cancel
        End Sub
    End Module

    ''' <summary>Columns for FAuswahl.</summary>
    Public Class dtSpalten
        Friend ReadOnly Spalten As New List(Of DataGridViewTextBoxColumn)

        Public Sub AddNeueSpalte(name As String, header As String, dataProp As String, width As Integer, autoSize As DataGridViewAutoSizeColumnMode)
            Spalten.Add(New DataGridViewTextBoxColumn With {.Name = name, .HeaderText = header, .DataPropertyName = dataProp, .Width = width, .AutoSizeMode = autoSize})
        End Sub
    End Class

    ''' <summary>Choice of one row of a table; AuswahlID is its id column, 0 when nothing was chosen.</summary>
    Public Class FAuswahl
        Inherits Form
        Private ReadOnly dg As DataGridView
        Public Property AuswahlID As Integer

        Public Sub New(ds As TORTERIODataSource, title As String, icon As Icon, caption As String, dt As DataTable, spalten As dtSpalten, idColumn As String)
            Text = title
            Me.Icon = icon
            Size = New Size(600, 400)
            dg = AddGrid(Me, True)
            dg.AutoGenerateColumns = False
            dg.Columns.AddRange(spalten.Spalten.ToArray)
            dg.DataSource = dt
            AddHandler FormClosing, Sub()
                                        If DialogResult = DialogResult.OK AndAlso dg.CurrentRow IsNot Nothing Then AuswahlID = CInt(CType(dg.CurrentRow.DataBoundItem, DataRowView)(idColumn))
                                    End Sub
        End Sub
    End Class

    ''' <summary>Input of a keyword (e.g. a course category).</summary>
    Public Class FDocAddSchlagwort
        Inherits Form
        Private ReadOnly tb As New TextBox With {.Dock = DockStyle.Top}

        Public Sub New(ds As TORTERIODataSource, art As DRARALIO.enumSchlagwort, schlagwort As String, filter As String)
            Text = "Schlagwort"
            Size = New Size(350, 110)
            tb.Text = schlagwort
            Controls.Add(tb)
            AddButtons(Me)
        End Sub

        Public ReadOnly Property Schlagwort As String
            Get
                Return tb.Text
            End Get
        End Property
    End Class

    Public Class FMDocuments
        ''' <summary>The documents filed under the key (tables ixdoc and t_doc_ext).</summary>
        Public Shared Function SelectDocuments(ds As TORTERIODataSource, keyType As DocumentHelper.DocumentKeyType, key As String) As DataTable
            Return ds.RunQuery("select d.id, e.bezeichnung, e.az, d.tooltip, d.filename from ixdoc d left join t_doc_ext e on e.docid = d.id where d.dockey=@key and d.keytype=@keytype order by d.id",
                               ds.GetNewParameter("@key", key), ds.GetNewParameter("@keytype", CInt(keyType)))
        End Function
    End Class

    ''' <summary>The documents of a key: list, open, and add (when allowed).</summary>
    Public Class FDoc
        Inherits Form
        Public Property DocServerPath As String
        Public Property DocServerVerifyPath As String
        Public Property DocServerTimeOut As Integer
        Public Property DocServerUse As Boolean
        Public Property UseDatabaseForDocuments As Boolean
        Public Property ShowAddLink As Boolean = True

        Public Sub New(ds As TORTERIODataSource, pm As PlugInManager, catID As Integer, wid As Integer, key As String, allowWrite As Boolean, Optional folder As String = "")
            Text = "Dokumente " & key
            Size = New Size(600, 400)
            Dim dg = AddGrid(Me, False)
            Dim load = Sub() dg.DataSource = FMDocuments.SelectDocuments(ds, DocumentHelper.DocumentKeyType.Individual, key)
            Dim add As New Button With {.Text = "Dokument hinzufügen", .Dock = DockStyle.Bottom, .Enabled = allowWrite}
            AddHandler add.Click, Sub()
                                      Dim f As New FDocAdd(ds, DRARALIOSecure.DRARALIOSecurityProvider.CurrentUser, catID & ";", catID & "," & wid & ";", "")
                                      If f.ShowDialog(Me) <> DialogResult.OK Then Return
                                      f.Document.Key = key
                                      f.Document.RootFolder = If(folder <> "", folder, Path.Combine(PropertyService.Get("RKVView.Eventmanagement.RootPathDokumente", "Dokumente"), key))
                                      DocumentHelper.AddDocument(f.Document, ds, pm, DRARALIOSecure.DRARALIOSecurityProvider.CurrentUser.ID)
                                      load()
                                  End Sub
            AddHandler dg.CellDoubleClick, Sub(s, e)
                                               If e.RowIndex >= 0 Then Process.Start(dg.Rows(e.RowIndex).Cells("filename").Value.ToString)
                                           End Sub
            AddHandler Shown, Sub() add.Visible = ShowAddLink
            Controls.Add(add)
            load()
        End Sub
    End Class

End Namespace

Namespace TORTERIO.BLL.DRARALIO
    Public Enum enumSchlagwort
        sbKategorie
    End Enum
End Namespace

Namespace TORTERIO.BLL.Documents

    Public Class Document
        Public Property Key As String
        Public Property KeyType As DocumentHelper.DocumentKeyType
        Public Property RootFolder As String
        Public Property SourceFile As String
        Public Property Bezeichnung As String
        Public Property AZ As String
        Public Property Tooltip As String
    End Class

    Public Class DocumentHelper
        Public Enum DocumentKeyType
            Individual = 1
        End Enum

        ''' <summary>Copies the file into RootFolder and records it in ixdoc and t_doc_ext.</summary>
        Public Shared Sub AddDocument(doc As Document, ds As TORTERIODataSource, pm As PlugInManager, uid As Integer)
            Directory.CreateDirectory(doc.RootFolder)
            Dim target As String = Path.Combine(doc.RootFolder, Path.GetFileName(doc.SourceFile))
            File.Copy(doc.SourceFile, target, True)
            ds.ExcecuteNonQuery("insert into ixdoc (dockey, keytype, filename, tooltip, uid) values (@key, @keytype, @file, @tooltip, @uid)",
                                ds.GetNewParameter("@key", doc.Key), ds.GetNewParameter("@keytype", CInt(doc.KeyType)), ds.GetNewParameter("@file", target),
                                ds.GetNewParameter("@tooltip", doc.Tooltip), ds.GetNewParameter("@uid", uid))
            ds.ExcecuteNonQuery("insert into t_doc_ext (docid, bezeichnung, az) values (last_insert_id(), @bez, @az)",
                                ds.GetNewParameter("@bez", doc.Bezeichnung), ds.GetNewParameter("@az", doc.AZ))
        End Sub
    End Class

    ''' <summary>Choice of a file with title, file number (AZ) and short note.</summary>
    Public Class FDocAdd
        Inherits Form
        Private ReadOnly tbFile As New TextBox, tbBez As New TextBox, tbAZ As New TextBox, tbInfo As New TextBox

        Public Sub New(ds As TORTERIODataSource, user As DRARALIOSecure.DRARALIOUser, categories As String, categoryWids As String, filter As String)
            Text = "Dokument hinzufügen"
            Size = New Size(450, 220)
            Dim t As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2}
            Dim browse As New Button With {.Text = "Datei..."}
            AddHandler browse.Click, Sub()
                                         Using ofd As New OpenFileDialog
                                             If ofd.ShowDialog(Me) = DialogResult.OK Then tbFile.Text = ofd.FileName : If tbBez.Text = "" Then tbBez.Text = Path.GetFileNameWithoutExtension(ofd.FileName)
                                         End Using
                                     End Sub
            t.Controls.AddRange({browse, tbFile, New Label With {.Text = "Bezeichnung"}, tbBez, New Label With {.Text = "AZ"}, tbAZ, New Label With {.Text = "Kurzinfo"}, tbInfo})
            For Each tb In {tbFile, tbBez, tbAZ, tbInfo}
                tb.Width = 280
            Next
            Controls.Add(t)
            AddButtons(Me)
        End Sub

        Private m_Document As Document

        ''' <summary>The chosen file, read from the fields once they are filled; the caller adds key and folder to it.</summary>
        Public ReadOnly Property Document As Document
            Get
                If m_Document Is Nothing Then m_Document = New Document With {.SourceFile = tbFile.Text, .Bezeichnung = tbBez.Text, .AZ = tbAZ.Text, .Tooltip = tbInfo.Text, .KeyType = DocumentHelper.DocumentKeyType.Individual}
                Return m_Document
            End Get
        End Property
    End Class

End Namespace

Namespace TORTERIO.BLL.Persons

    ''' <summary>Choice of persons from the person table; PNRs as "pnr;pnr;", Names joined by ", ".</summary>
    Public Class PersonSelector
        Inherits Form

        Public Enum FormContent
            VO
            Inhouse
            New_Person
        End Enum
        Public Enum FormInitialState
            Normal
            AdvancedSearch
            New_Person
        End Enum
        Public Enum ExternalActions
            Edit
            SearchSelect
            ExelExport
        End Enum

        Private ReadOnly dg As DataGridView
        Public Property PNRs As String = ""
        Public Property Names As String = ""

        Public Sub New(pnrs As String, mode As Integer, ds As TORTERIODataSource, content As FormContent, state As FormInitialState, actions As ExternalActions, extra As Object)
            Me.New(pnrs, mode, ds, "t_fms_person")
        End Sub

        Public Sub New(pnrs As String, mode As Integer, ds As TORTERIODataSource, table As String)
            Text = "Personenauswahl"
            Size = New Size(500, 500)
            dg = AddGrid(Me, True)
            Dim filter As New DataGridFilterBox With {.Dock = DockStyle.Top, .Datagrid = dg}
            Controls.Add(filter)
            dg.DataSource = ds.RunQuery("select pnr, rtrim(ident) as ident from " & table & " order by ident")
            Dim given = If(pnrs, "").Split(";"c).Select(Function(p) p.Trim).ToList
            AddHandler Shown, Sub()
                                  dg.ClearSelection()
                                  For Each r As DataGridViewRow In dg.Rows
                                      r.Selected = given.Contains(r.Cells("pnr").Value.ToString)
                                  Next
                              End Sub
        End Sub

        Public Function ShowSelector(owner As IWin32Window) As DialogResult
            Dim result = ShowDialog(owner)
            If result = DialogResult.OK Then
                Dim rows = dg.SelectedRows.Cast(Of DataGridViewRow).OrderBy(Function(r) r.Index).ToList
                PNRs = String.Concat(rows.Select(Function(r) r.Cells("pnr").Value.ToString & ";"))
                Names = String.Join(", ", rows.Select(Function(r) r.Cells("ident").Value.ToString))
            End If
            Return result
        End Function
    End Class

End Namespace
