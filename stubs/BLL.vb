' Stand-ins for the host framework's business helpers (TORTERIO.BLL): grid columns, dates, person/company look-ups by SQL, list views, insert helper, help provider, document server settings and the PM client.
Imports System.Data.Common
Imports TORTERIO.XMLStructure

Namespace TORTERIO.BLL

    ''' <summary>A module, so its helpers are reachable wherever TORTERIO.BLL is imported.</summary>
    Public Module FMCommon

        Private Sub AddColumn(dg As DataGridView, col As DataGridViewColumn, name As String, header As String, dataProp As String, width As Integer,
                                     autoSize As DataGridViewAutoSizeColumnsMode, [readOnly] As Boolean, visible As Boolean)
            col.Name = name
            col.HeaderText = header
            col.DataPropertyName = dataProp
            col.Width = width
            col.AutoSizeMode = CType(CInt(autoSize), DataGridViewAutoSizeColumnMode)
            col.ReadOnly = [readOnly]
            col.Visible = visible
            dg.Columns.Add(col)
        End Sub

        Public Sub AddTextboxColumnToDG(dg As DataGridView, name As String, header As String, dataProp As String, Optional maxInputLength As Integer = 32767,
                                               Optional width As Integer = 100, Optional autoSize As DataGridViewAutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None,
                                               Optional [readOnly] As Boolean = False, Optional visible As Boolean = True, Optional format As String = "",
                                               Optional alignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft, Optional toolTip As String = Nothing)
            Dim col As New DataGridViewTextBoxColumn With {.MaxInputLength = maxInputLength, .ToolTipText = toolTip}
            col.DefaultCellStyle.Format = format
            col.DefaultCellStyle.Alignment = alignment
            AddColumn(dg, col, name, header, dataProp, width, autoSize, [readOnly], visible)
        End Sub

        Public Sub AddDatumColumnToDG(dg As DataGridView, name As String, header As String, dataProp As String, width As Integer, autoSize As DataGridViewAutoSizeColumnsMode,
                                             [readOnly] As Boolean, visible As Boolean, format As String, alignment As DataGridViewContentAlignment)
            Dim col As New DataGridViewTextBoxColumn
            col.DefaultCellStyle.Format = If(format = "", "dd.MM.yyyy", format)
            col.DefaultCellStyle.Alignment = alignment
            AddColumn(dg, col, name, header, dataProp, width, autoSize, [readOnly], visible)
        End Sub

        Public Sub AddCheckboxColumnToDG(dg As DataGridView, name As String, header As String, dataProp As String, width As Integer, autoSize As DataGridViewAutoSizeColumnsMode,
                                                [readOnly] As Boolean, Optional visible As Boolean = True, Optional threeState As Boolean = False)
            AddColumn(dg, New DataGridViewCheckBoxColumn With {.ThreeState = threeState}, name, header, dataProp, width, autoSize, [readOnly], visible)
        End Sub

        Public Sub AddLinkColumnToDG(dg As DataGridView, name As String, header As String, dataProp As String, width As Integer,
                                            Optional autoSize As DataGridViewAutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None, Optional [readOnly] As Boolean = True, Optional visible As Boolean = True)
            AddColumn(dg, New DataGridViewLinkColumn, name, header, dataProp, width, autoSize, [readOnly], visible)
        End Sub

        Public Sub AddCmbBoxColumnToDG(dg As DataGridView, name As String, header As String, dataProp As String, width As Integer, items As DataTable, displayMember As String,
                                       valueMember As String, autoSize As DataGridViewAutoSizeColumnsMode, [readOnly] As Boolean, visible As Boolean, format As String, alignment As DataGridViewContentAlignment)
            Dim col As New DataGridViewComboBoxColumn With {.DataSource = items, .DisplayMember = displayMember, .ValueMember = valueMember}
            col.DefaultCellStyle.Format = format
            col.DefaultCellStyle.Alignment = alignment
            AddColumn(dg, col, name, header, dataProp, width, autoSize, [readOnly], visible)
        End Sub

        Public Sub AddImageColumnToDG(dg As DataGridView, name As String, image As Image, width As Integer, Optional toolTip As String = Nothing)
            Dim col As New DataGridViewImageColumn With {.Image = image, .ToolTipText = toolTip}
            col.DefaultCellStyle.NullValue = image
            AddColumn(dg, col, name, "", "", width, DataGridViewAutoSizeColumnsMode.None, True, True)
        End Sub

        ''' <summary>Image column "colDelete" with a red cross.</summary>
        Public Sub AddDeleteColumnToDG(dg As DataGridView)
            Dim bmp As New Bitmap(16, 16)
            Using g = Graphics.FromImage(bmp), p As New Pen(Color.Red, 2)
                g.DrawLine(p, 3, 3, 12, 12)
                g.DrawLine(p, 12, 3, 3, 12)
            End Using
            AddImageColumnToDG(dg, "colDelete", bmp, 25, "Löschen")
        End Sub

        Public Function DateToString(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return CDate(value).ToString("dd.MM.yyyy")
        End Function

        Public Function ToX8Date(value As Date) As String
            Return value.ToString("yyyyMMdd")
        End Function

        Public Function GetPNRbyUID(ds As TORTERIODataSource, uid As Integer) As String
            Dim dt = ds.RunQuery("select pnr from ixuser where id=@id", ds.GetNewParameter("@id", uid))
            Return If(dt.Rows.Count = 0, "", dt.Rows(0)("pnr").ToString)
        End Function

        Private Function PersonValue(ds As TORTERIODataSource, pnr As Object, column As String) As String
            If pnr Is Nothing OrElse IsDBNull(pnr) Then Return ""
            Dim dt = ds.RunQuery("select " & column & " from t_fms_person where pnr=@pnr", ds.GetNewParameter("@pnr", pnr))
            Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0).ToString.Trim)
        End Function

        ''' <summary>E-mail address of the person, else defaultValue; of a list "pnr1;pnr2;" the addresses joined by ";".</summary>
        Public Function GetEmailFromPNR(ds As TORTERIODataSource, pnr As Object, flag As Boolean, defaultValue As String) As String
            Dim m As String = If(TypeOf pnr Is String AndAlso CStr(pnr).Contains(";"),
                String.Join(";", CStr(pnr).Split(";"c).Select(Function(x) PersonValue(ds, x, "email")).Where(Function(x) x <> "")), PersonValue(ds, pnr, "email"))
            Return If(m = "", defaultValue, m)
        End Function

        Public Function GetIdentFromPNR(ds As TORTERIODataSource, pnr As Object) As String
            Return PersonValue(ds, pnr, "ident")
        End Function

        ''' <summary>The rights of the person's user account, one row with "Description" each.</summary>
        Public Function GetRightsByPNR(ds As TORTERIODataSource, pnr As Object) As DataTable
            Return ds.RunQuery("select concat(name, ': Gruppenlevel ', grouplevel, if(allowwrite, ', Schreibrecht', ', nur Lesen')) as Description from ixuser where pnr=@pnr",
                               ds.GetNewParameter("@pnr", pnr))
        End Function

        Public Function GetQRR_xxxByRKVID(ds As TORTERIODataSource, table As String, rkvid As Integer) As DataRow
            Dim dt = ds.RunQuery("select * from " & table & " where rkvid=@rkvid", ds.GetNewParameter("@rkvid", rkvid))
            Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
        End Function

        ''' <summary>Puts an empty choice with the given text at the top of the table.</summary>
        Public Sub InsertLeerzeileToDatatable(dt As DataTable, valueColumn As String, displayColumn As String, text As String)
            Dim dr As DataRow = dt.NewRow
            dr(valueColumn) = If(dt.Columns(valueColumn).DataType Is GetType(String), "", CObj(0))
            dr(displayColumn) = text
            dt.Rows.InsertAt(dr, 0)
        End Sub

        Public Sub ShowMeldungsFenster(text As String, width As Integer, height As Integer, title As String)
            Dim f As New Form With {.Text = title, .Width = width, .Height = height, .StartPosition = FormStartPosition.CenterScreen}
            f.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Text = text})
            f.Show()
        End Sub
    End Module

    ''' <summary>Column widths and order of a list, per plug-in, view and user, kept in the PropertyService.</summary>
    Public Class FMWPFLayer
        Private Shared Function Key(plugin As String, view As String, uid As Integer, column As String, prop As String) As String
            Return String.Join(".", "Listenansicht", plugin, view, uid, column, prop)
        End Function

        Public Shared Sub SaveListenansicht(ds As TORTERIODataSource, plugin As String, view As String, uid As Integer, column As String, prop As String, value As String)
            PropertyService.Set(Key(plugin, view, uid, column, prop), value)
            PropertyService.Save()
        End Sub

        Public Shared Sub ApplyListenansicht(ds As TORTERIODataSource, plugin As String, view As String, uid As Integer, dg As DataGridView)
            For Each col As DataGridViewColumn In dg.Columns
                col.Width = PropertyService.Get(Key(plugin, view, uid, col.Name, "Width"), col.Width)
            Next
            ' Every column goes to the end, in the saved order (a column without one keeps its place). .NET shifts the
            ' others on the last place; Mono renumbers all columns and breaks a tie at random, so there it goes past it.
            Dim last As Integer = If(Type.GetType("Mono.Runtime") Is Nothing, dg.Columns.Count - 1, dg.Columns.Count)
            For Each c In dg.Columns.Cast(Of DataGridViewColumn).OrderBy(Function(x) PropertyService.Get(Key(plugin, view, uid, x.Name, "Index"), x.DisplayIndex)).ToList
                c.DisplayIndex = last
            Next
        End Sub
    End Class

    Public Class FMWebLayer
        ''' <summary>Base URL of the web front end (setting "RKVView.WebURL"), "" when not configured.</summary>
        Public Shared Function GetRKVViewWebURL(ds As TORTERIODataSource) As String
            Return PropertyService.Get("RKVView.WebURL", "")
        End Function
    End Class

    Public Class FMFirmen
        Public Shared Function GetAlleFirmen(ds As TORTERIODataSource, flag1 As Boolean, flag2 As Boolean) As DataTable
            Return ds.RunQuery("select autoid, firma, adresse, plz, ort from t_fms_firma order by firma")
        End Function
    End Class

    Public Class FMPerson
        ''' <summary>Names of the persons of a PNR list split by separator, joined by ", ".</summary>
        Public Shared Function PNRs2Names(ds As TORTERIODataSource, pnrs As String, separator As String) As String
            Dim names As New List(Of String)
            For Each p In pnrs.Split({separator}, StringSplitOptions.RemoveEmptyEntries)
                names.Add(FMCommon.GetIdentFromPNR(ds, p.Trim))
            Next
            Return String.Join(", ", names)
        End Function
    End Class

    ''' <summary>Builds and runs an INSERT with parameters.</summary>
    Public Class InsertUpateManager
        Private ReadOnly m_ds As TORTERIODataSource
        Private ReadOnly m_Table As String
        Private ReadOnly m_Values As New List(Of KeyValuePair(Of String, Object))

        Public Sub New(ds As TORTERIODataSource, table As String)
            m_ds = ds
            m_Table = table
        End Sub

        Public Sub AddDataParameter(column As String, value As Object)
            m_Values.Add(New KeyValuePair(Of String, Object)(column, value))
        End Sub

        Public Function PerformInsert() As Integer
            Dim ps = m_Values.Select(Function(kv, i) m_ds.GetNewParameter("@p" & i, kv.Value)).ToArray
            Return m_ds.ExcecuteNonQuery("insert into " & m_Table & " (" & String.Join(",", m_Values.Select(Function(kv) kv.Key)) & ") values (" &
                                         String.Join(",", ps.Select(Function(p) p.ParameterName)) & ")", ps)
        End Function
    End Class

    Public Class TORTERIOHelpProvider
        Inherits HelpProvider
    End Class

End Namespace

Namespace TORTERIO.BLL.DocServerLib
    ''' <summary>Plain stand-in: the document server settings of the host (PropertyService keys "DocServer.*").</summary>
    Public Class DocServer
        Public Shared ReadOnly Property SettingDocServerPath As String
            Get
                Return PropertyService.Get("DocServer.Path", "")
            End Get
        End Property
        Public Shared ReadOnly Property SettingDocServerVerifyPath As String
            Get
                Return PropertyService.Get("DocServer.VerifyPath", "")
            End Get
        End Property
        Public Shared ReadOnly Property SettingDocServerTimeOut As Integer
            Get
                Return PropertyService.Get("DocServer.TimeOut", 30)
            End Get
        End Property
        Public Shared ReadOnly Property SettingUseDocServer As Boolean
            Get
                Return PropertyService.Get("DocServer.Use", False)
            End Get
        End Property
    End Class
End Namespace

Namespace TORTERIO.PM.Runtime.ClientInterface
    ''' <summary>Plain stand-in for the client of the host's process manager: writes the event it is given to the console.</summary>
    Public Class PMClient
        Public Shared Sub CreateEventAbortExsisting(ds As TORTERIODataSource, application As String, objectType As String, key As String, data As Object, uid As Integer)
            Console.WriteLine("PM-Ereignis: " & application & "/" & objectType & "/" & key & " (Benutzer " & uid & ")")
        End Sub
    End Class
End Namespace
