Public Class MessageWindow
    Private workingPosition As Integer = 0

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Custom painting with double buffering keeps the timer-driven spinner redraws from
        ' flickering.
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.DoubleBuffer, True)

        Me.TopLevel = True
        Me.Text = Application.ProductName
    End Sub

    Private Sub Message_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Me.Owner Is Nothing Then
            ' This centres the window over its owner. For an owner at X=100 and 600 wide, and this
            ' window 300 wide, x = 100+300-150 = 250.
            Dim x As Integer = CInt(Me.Owner.Location.X + (Me.Owner.Width / 2) - (Me.Width / 2))
            Dim y As Integer = CInt(Me.Owner.Location.Y + (Me.Owner.Height / 2) - (Me.Height / 2))

            Me.Location = New Point(x, y)
        End If

        Me.picIcon.Visible = True
        Me.picBackupPlus.Visible = False

        ' Under Mono the toolbar or menu that started the job keeps the mouse captured until the
        ' job ends; taking and releasing the capture here lets Cancel have its click.
        Me.Capture = True
        Me.Capture = False
    End Sub

    ' Property to set the value of the Overall Progress Bar
    Public Property OverallProgressValue() As Integer
        Get
            Return Me.prgOverallProgress.Value
        End Get
        Set(ByVal Value As Integer)
            ' There is no range check here, so a value outside Min..Max makes ProgressBar throw
            ' ArgumentOutOfRangeException.
            Me.prgOverallProgress.Value = Value

            ' Refresh repaints at once, so progress shows even while the caller keeps the UI
            ' thread busy.
            Me.prgOverallProgress.Refresh()
        End Set
    End Property

    ' Property to set the min value of the Overall Progress Bar
    Public Property OverallProgressMin() As Integer
        Get
            Return Me.prgOverallProgress.Minimum
        End Get
        Set(ByVal Value As Integer)
            Me.prgOverallProgress.Minimum = Value
        End Set
    End Property

    ' Property to set the max value of the Overall Progress Bar
    Public Property OverallProgressMax() As Integer
        Get
            Return Me.prgOverallProgress.Maximum
        End Get
        Set(ByVal Value As Integer)
            Me.prgOverallProgress.Maximum = Value
        End Set
    End Property

    ' Property to set the value of the Current Progress Bar
    Public Property CurrentProgressValue() As Integer
        Get
            Return Me.prgCurrentProgress.Value
        End Get
        Set(ByVal Value As Integer)
            ' Values above Maximum are not passed to the bar, so it keeps its previous value
            ' instead of throwing. Values below Minimum still reach the ProgressBar setter.
            If Value <= Me.prgCurrentProgress.Maximum Then
                Me.prgCurrentProgress.Value = Value
            Else
                Me.prgCurrentProgress.Maximum = Me.prgCurrentProgress.Maximum
            End If

            Me.prgCurrentProgress.Refresh()
        End Set
    End Property

    ' Property to set the min value of the Current Progress Bar
    Public Property CurrentProgressMin() As Integer
        Get
            Return Me.prgCurrentProgress.Minimum
        End Get
        Set(ByVal Value As Integer)
            Me.prgCurrentProgress.Minimum = Value
            Me.prgCurrentProgress.Refresh()
        End Set
    End Property

    ' Property to set the max value of the Current Progress Bar
    Public Property CurrentProgressMax() As Integer
        Get
            Return Me.prgCurrentProgress.Maximum
        End Get
        Set(ByVal Value As Integer)
            Me.prgCurrentProgress.Maximum = Value
            Me.prgCurrentProgress.Refresh()
        End Set
    End Property

    ' Property to get/set the Message to display on the window
    Public Property Message() As String
        Get
            Return Me.lblMessage.Text
        End Get
        Set(ByVal Value As String)
            Me.lblMessage.Text = Value
            Me.lblMessage.Refresh()
        End Set
    End Property

    ' Property to get/set the Title to display on the window
    Public Property Title() As String
        Get
            Return Me.lblTitle.Text
        End Get
        Set(ByVal Value As String)
            Me.lblTitle.Text = Value
        End Set
    End Property

    ' Property to get or set whether to display the Overall Progress Bar
    Public Property DisplayOverallProgressBar() As Boolean
        Get
            Return Me.prgOverallProgress.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.prgOverallProgress.Visible = Value
            Me.lblOverall.Visible = Value
        End Set
    End Property

    ' Property to get or set whether to display the Current Progress Bar
    Public Property DisplayCurrentProgressBar() As Boolean
        Get
            Return Me.prgCurrentProgress.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.prgCurrentProgress.Visible = Value
            Me.lblCurrentProgress.Visible = Value
        End Set
    End Property

    ' Property to get or set whether to display the Cancel Button
    Public Property DisplayCancelButton() As Boolean
        Get
            Return Me.btnCancel.Visible
        End Get
        Set(ByVal Value As Boolean)
            If Value = True Then
                ' The button stays where it is and only the window height changes. With Top=120
                ' and Height=23, the client height is 159 when shown and 128 when hidden.
                Me.ClientSize = New System.Drawing.Size(Me.ClientSize.Width, Me.btnCancel.Top + Me.btnCancel.Height + 16)
            Else
                Me.ClientSize = New System.Drawing.Size(Me.ClientSize.Width, Me.btnCancel.Top + 8)
            End If

            Me.btnCancel.Visible = Value
        End Set
    End Property

    ' Public variable representing if the Cancel button has been clicked
    Private _Cancel As Boolean = False
    Public Property Cancel() As Boolean
        Get
            Return Me._Cancel
        End Get
        Set(ByVal Value As Boolean)
            Me._Cancel = Value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The flag is set before the event so handlers see True. Disabling the button stops a
        ' second event. Nothing here resets Cancel.
        Me.Cancel = True
        Me.btnCancel.Enabled = False
        Me.btnCancel.Refresh()
        RaiseEvent CancelClicked()
    End Sub

    Public Event CancelClicked()

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try

            Dim workingEdge As New Bitmap(32, 32)
            Dim workingEdgeGraphics As Graphics = Graphics.FromImage(workingEdge)

            ' Start and end points for working segment
            Dim workingSegmentStart As New Point(0, 0)
            Dim workingSegmentEnd As New Point(0, 0)

            ' Draw the 8 segments
            For i As Integer = 0 To 8 - 1
                ' Segments run clockwise from the top inside the 32x32 bitmap, each from the outer
                ' edge (start) toward the centre, leaving an empty hub about 6 pixels across.
                Select Case i
                    Case 0 : workingSegmentEnd = New Point(16, 9) : workingSegmentStart = New Point(16, 0)
                    Case 1 : workingSegmentEnd = New Point(20, 11) : workingSegmentStart = New Point(27, 4)
                    Case 2 : workingSegmentEnd = New Point(22, 16) : workingSegmentStart = New Point(31, 16)
                    Case 3 : workingSegmentEnd = New Point(20, 20) : workingSegmentStart = New Point(27, 27)
                    Case 4 : workingSegmentEnd = New Point(15, 22) : workingSegmentStart = New Point(15, 31)
                    Case 5 : workingSegmentEnd = New Point(11, 20) : workingSegmentStart = New Point(4, 27)
                    Case 6 : workingSegmentEnd = New Point(9, 15) : workingSegmentStart = New Point(0, 15)
                    Case 7 : workingSegmentEnd = New Point(11, 11) : workingSegmentStart = New Point(4, 4)
                End Select

                Dim colorPointer As Pen
                ' Only the segment at workingPosition is black; the other seven are dark gray.
                If Me.workingPosition = i Then
                    colorPointer = New Pen(Brushes.Black, 2.0F)
                Else
                    colorPointer = New Pen(Brushes.DarkGray, 2.0F)
                End If

                workingEdgeGraphics.DrawLine(colorPointer, workingSegmentEnd, workingSegmentStart)
                colorPointer.Dispose()
            Next
            workingEdgeGraphics.Dispose()

            ' The spinner sits 64 pixels above the outer bottom edge, so it moves when
            ' DisplayCancelButton resizes the form. For a Height of 200, it is drawn at y=136.
            Dim workingDrawLocation As New Point(104, Me.Height - 64)
            e.Graphics.DrawImage(workingEdge, workingDrawLocation)
            workingEdge.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tmrWorking_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWorking.Tick
        ' The spinner index steps 0 to 7 and wraps back to 0, one step per tick, matching the 8
        ' segments drawn in OnPaint; change both counts together.
        If Me.workingPosition = (8 - 1) Then
            Me.workingPosition = 0
        Else
            Me.workingPosition += 1
        End If

        ' Invalidate queues OnPaint, which redraws the spinner with the next segment highlighted.
        Me.Invalidate()
    End Sub
End Class
