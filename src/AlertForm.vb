''' <summary>
''' A progress dialog that a caller shows, sets a maximum on, advances, and polls for cancellation
''' between steps. Clicking cancel only sets a flag, so work stops only when the caller reads
''' isCancelOperation. ShowMe and HideMe reset the bar and the flag, and record visibility in
''' isVisible.
''' </summary>
Public Class AlertForm
    Dim MAX As Integer = 0
    Dim CUR As Integer = 0
    Dim CancelOperation As Boolean
    Public isVisible As Boolean

    Sub New()
        ' Set defaults.
        CancelOperation = False
        isVisible = False

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


    End Sub

    Private Sub AlertForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        progressBar1.Value = 0
        CancelOperation = False

        setHeaderMessage("processing, please wait")
        setInfoMessage("")
        setTitle("Processing")
        enableCancelButton(True)
    End Sub

    Public Sub ShowMe()
        progressBar1.Value = 0
        CancelOperation = False

        isVisible = True
        Me.Show()
    End Sub
    Public Sub HideMe()
        progressBar1.Value = 0
        CancelOperation = False

        isVisible = False
        Me.Hide()
    End Sub

    Public Sub enableCancelButton(cancel As Boolean)
        If cancel Then
            buttonCancel.Show()
        Else
            buttonCancel.Hide()
        End If
    End Sub

    Public Sub setMaxValue(maxValue As Integer)
        MAX = maxValue
        progressBar1.Maximum = maxValue
    End Sub

    ''' <summary>
    ''' ProgressBar.Value throws if given a value outside Minimum..Maximum, so call setMaxValue
    ''' first; with a maximum of 10, updateValue(12) fails.
    ''' </summary>
    Public Sub updateValue(curValue As Integer)
        CUR = curValue
        progressBar1.Value = CUR
    End Sub

    ''' <summary>
    ''' Increment keeps the bar within its range but CUR is not capped, so with a maximum of 10,
    ''' three increments of 4 leave the bar at 10 and CUR at 12.
    ''' </summary>
    Public Sub incrementValue(incrementValue As Integer)
        CUR = CUR + incrementValue
        progressBar1.Increment(incrementValue)
    End Sub

    Public Sub setHeaderMessage(message As String)
        label_Header_Message.Text = message
    End Sub

    Public Sub setInfoMessage(message As String)
        Label_Info_Message.Text = message
    End Sub

    Public Sub setTitle(message As String)
        Me.Text = message
    End Sub

    Public Function isCancelOperation() As Boolean
        Return CancelOperation
    End Function

    Private Sub buttonCancel_Click(sender As Object, e As EventArgs) Handles buttonCancel.Click
        CancelOperation = True
    End Sub
End Class
