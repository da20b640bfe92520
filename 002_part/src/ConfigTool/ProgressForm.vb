Namespace ConfigTool
''' <summary>
''' Config progress bar and event handlers
''' </summary>
Public Class ProgressForm

    ''' <summary>
    ''' The caller sets this to SendAllWorkerName or SendSelectedWorkerName; with NoValue the
    ''' interrupt button changes nothing.
    ''' </summary>
    Public ActiveWorker As String = Strings2.NoValue

    ''' <summary>
    ''' The text shown in the window while the worker runs.
    ''' </summary>
    Public WriteOnly Property Message As String
        Set(value As String)
            lblDescription.Text = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    ''' <summary>
    ''' Disable close by Alt+F4
    ''' </summary>
    Private Sub ProgressForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' KeyPreview is on, so the form sees Alt+F4 before any control does.
        If e.Alt = True AndAlso e.KeyCode = Keys.F4 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Interrupt the running background task
    ''' </summary>
    Private Sub btnInterrupt_Click(sender As Object, e As EventArgs) Handles btnInterrupt.Click

        If MessageBox.Show(Strings2.InterruptQuestion, Strings2.InterruptTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes And ActiveWorker <> Strings2.NoValue Then

            If ActiveWorker = Strings2.SendAllWorkerName Then
                ' CancelAsync only requests cancellation; the worker must check
                ' CancellationPending and end itself.
                My.Forms.MainForm.bgSendNow.CancelAsync()
            ElseIf ActiveWorker = Strings2.SendSelectedWorkerName Then
                My.Forms.MainForm.bgSendSelected.CancelAsync()
            End If
            ' Disabled so the cancel request is sent only once.
            btnInterrupt.Enabled = False
            lblDescription.Text = Strings2.InterruptingText
        End If

    End Sub

    ''' <summary>
    ''' Draw a border around this window.
    ''' </summary>
    Private Sub ProgressForm_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' The form has no border style, so a border is painted here.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub
End Class
End Namespace
