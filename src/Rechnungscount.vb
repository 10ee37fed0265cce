Public Class Rechnungscount

    Private m_rechcnt As Integer = 101

    Public Sub New(rechnt As Integer)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Values outside the box's range of 101 to 1000 are set to its nearest bound.
        m_rechcnt = Math.Min(Math.Max(rechnt, NumericUpDown1.Minimum), NumericUpDown1.Maximum)
        NumericUpDown1.Value = m_rechcnt
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub


    Public Property RechCnt As Integer
        Get
            Return m_rechcnt
        End Get
        Set(value As Integer)
            m_rechcnt = value
        End Set
    End Property

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' OK tells the caller to go on; closing the window otherwise cancels the invoices.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        ' Keeps RechCnt equal to the box, so the caller reads the chosen number after Close.
        RechCnt = CInt(NumericUpDown1.Value)
    End Sub
End Class
