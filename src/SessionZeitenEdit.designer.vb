<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SessionZeitenEdit
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SessionZeitenEdit))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgSessionTime = New TORTERIO.ADGV.AdvancedDataGridView()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbTag = New System.Windows.Forms.Label()
        Me.btnAddTime = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgSessionTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.47025!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.52975!))
        Me.TableLayoutPanel1.Controls.Add(Me.dgSessionTime, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(521, 279)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'dgSessionTime
        '
        Me.dgSessionTime.AllowUserToAddRows = False
        Me.dgSessionTime.AllowUserToDeleteRows = False
        Me.dgSessionTime.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Cornsilk
        Me.dgSessionTime.BackgroundColor = System.Drawing.Color.White
        Me.dgSessionTime.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgSessionTime.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgSessionTime, 2)
        Me.dgSessionTime.DefaultCellBehavior = CType((((((TORTERIO.ADGV.ADGVColumnHeaderCellBehavior.ColumnResizing Or TORTERIO.ADGV.ADGVColumnHeaderCellBehavior.ColumnMove) _
            Or TORTERIO.ADGV.ADGVColumnHeaderCellBehavior.SortMulticolumn) _
            Or TORTERIO.ADGV.ADGVColumnHeaderCellBehavior.SortSingleColumn) _
            Or TORTERIO.ADGV.ADGVColumnHeaderCellBehavior.FilterPopup) _
            Or TORTERIO.ADGV.ADGVColumnHeaderCellBehavior.ColumnMenuDropDown), TORTERIO.ADGV.ADGVColumnHeaderCellBehavior)
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgSessionTime.DefaultDateTimeGrouping = CType(((((((TORTERIO.ADGV.ADGVFilterMenuDateTimeGrouping.Milliseconds Or TORTERIO.ADGV.ADGVFilterMenuDateTimeGrouping.Seconds) _
            Or TORTERIO.ADGV.ADGVFilterMenuDateTimeGrouping.Minutes) _
            Or TORTERIO.ADGV.ADGVFilterMenuDateTimeGrouping.Hours) _
            Or TORTERIO.ADGV.ADGVFilterMenuDateTimeGrouping.Days) _
            Or TORTERIO.ADGV.ADGVFilterMenuDateTimeGrouping.Months) _
            Or TORTERIO.ADGV.ADGVFilterMenuDateTimeGrouping.Years), TORTERIO.ADGV.ADGVFilterMenuDateTimeGrouping)
        Me.dgSessionTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgSessionTime.EnableHeadersVisualStyles = False
        Me.dgSessionTime.Location = New System.Drawing.Point(3, 43)
        Me.dgSessionTime.Name = "dgSessionTime"
        Me.dgSessionTime.Size = New System.Drawing.Size(515, 198)
        Me.dgSessionTime.SortDescription = CType(resources.GetObject("dgSessionTime.SortDescription"), System.Collections.Generic.Dictionary(Of String, String))
        Me.dgSessionTime.TabIndex = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSave)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(438, 247)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(80, 29)
        Me.FlowLayoutPanel1.TabIndex = 4
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(3, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "Speichern"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel2, 2)
        Me.FlowLayoutPanel2.Controls.Add(Me.lbTag)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnAddTime)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(521, 40)
        Me.FlowLayoutPanel2.TabIndex = 6
        '
        'lbTag
        '
        Me.lbTag.AutoSize = True
        Me.lbTag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTag.Location = New System.Drawing.Point(5, 5)
        Me.lbTag.Margin = New System.Windows.Forms.Padding(5)
        Me.lbTag.Name = "lbTag"
        Me.lbTag.Size = New System.Drawing.Size(279, 25)
        Me.lbTag.TabIndex = 2
        Me.lbTag.Text = "Session-Zeiten bearbeiten für: "
        '
        'btnAddTime
        '
        Me.btnAddTime.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAddTime.Location = New System.Drawing.Point(294, 5)
        Me.btnAddTime.Margin = New System.Windows.Forms.Padding(5)
        Me.btnAddTime.Name = "btnAddTime"
        Me.btnAddTime.Size = New System.Drawing.Size(93, 25)
        Me.btnAddTime.TabIndex = 5
        Me.btnAddTime.Text = "Zeit hinzufügen"
        Me.btnAddTime.UseVisualStyleBackColor = True
        '
        'SessionZeitenEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(521, 279)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "SessionZeitenEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Session-Zeiten Bearbeiten"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dgSessionTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btnSave As Button
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents btnAddTime As Button
    Friend WithEvents dgSessionTime As TORTERIO.ADGV.AdvancedDataGridView
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents lbTag As Label
End Class
