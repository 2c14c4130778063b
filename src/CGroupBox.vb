''' <summary>
''' A group box that can be collapsed to a set height and expanded back to its remembered full
''' height. Double-clicking the status label flips Inklappen. Its setter resizes the control and
''' shows "+" or "-", and StateChanged then reports the new state. OnSizeChanged shares the height
''' fields with that setter: it remembers the full height while expanded and keeps the control no
''' taller than the collapsed height while collapsed.
''' </summary>
Public Class CGroupBox

    Public Event StateChanged(ByVal Sender As Object, ByVal e As StateChangedEventArgs)
    Private _Items As New Collection
    Private IsIngeklapt As Boolean = False
    Private UitKlapHoogte As Integer
    Private deIngeklaptHoogte As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Property Caption() As String
        Get
            Return lblText.Text
        End Get
        Set(ByVal value As String)
            lblText.Text = value
        End Set
    End Property
    Public Property Inklappen() As Boolean
        Get
            Return IsIngeklapt
        End Get
        Set(ByVal value As Boolean)
            ' The flag is set before Height changes so that OnSizeChanged already sees the new
            ' state; otherwise collapsing would store the collapsed height as the full height.
            IsIngeklapt = value
            If value Then
                Me.Height = IngeklaptHoogte
                lblStatus.Text = "+"
            Else
                Me.Height = VolledigeHoogte
                lblStatus.Text = "-"
            End If
        End Set
    End Property


    Public Property VolledigeHoogte() As Integer
        Get
            Return UitKlapHoogte
        End Get
        Set(ByVal value As Integer)
            UitKlapHoogte = value
        End Set
    End Property

    Public Property IngeklaptHoogte() As Integer
        Get
            Return deIngeklaptHoogte
        End Get
        Set(ByVal value As Integer)
            deIngeklaptHoogte = value
        End Set
    End Property
    Public Property Items() As Collection
        Get
            Return _Items
        End Get
        Set(ByVal value As Collection)
            _Items = value
        End Set
    End Property


    Private Sub lblStatus_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStatus.DoubleClick

        ' StateChanged is raised only here, so setting Inklappen from code resizes the box without
        ' notifying listeners.
        If Not Inklappen Then


            Inklappen = True

        Else
            Inklappen = False

        End If

        RaiseEvent StateChanged(Me, New StateChangedEventArgs(Inklappen))

    End Sub
    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)

        ' While expanded, every resize becomes the height to restore; for example, resizing to
        ' 200, collapsing to 20 and expanding returns to 200.
        If Not Inklappen Then
            VolledigeHoogte = Me.Height
        Else
            ' While collapsed, growing the box is undone, but shrinking below IngeklaptHoogte is
            ' kept.
            If Me.Height > IngeklaptHoogte Then
                Me.Height = IngeklaptHoogte
            End If
        End If

        ' The border is drawn from the client rectangle, so the whole control is repainted after
        ' each size change.
        Me.Invalidate()
        MyBase.OnSizeChanged(e)
    End Sub

    Private Sub CGroupBox_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        Dim c As Control = e.Control

        ' Each added control goes into whichever collection Items holds at that moment.
        _Items.Add(c)
        If c.Name = "TBox" Then c.BringToFront()
    End Sub

    Private Sub CGroupBox_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim gr As Graphics = e.Graphics
        Dim TekenArea As Rectangle = ClientRectangle

        Dim p As New Pen(Color.FromKnownColor(KnownColor.Gray))

        ' The top edge leaves a gap from X+8 to X+OpeningEinde for the toggle and caption.
        Dim OpeningEinde As Integer = 41

        ' Each gray edge is paired with a white line one pixel away, giving an etched look.
        gr.DrawLine(p, TekenArea.X + 8, TekenArea.Y + 5, TekenArea.X, TekenArea.Y + 5)
        gr.DrawLine(p, TekenArea.X, TekenArea.Y + 5, TekenArea.X, TekenArea.Bottom - 2)
        gr.DrawLine(p, TekenArea.X, TekenArea.Bottom - 2, TekenArea.Right - 1, TekenArea.Bottom - 2)
        gr.DrawLine(p, TekenArea.Right - 2, TekenArea.Bottom - 2, TekenArea.Right - 2, TekenArea.Y + 5)
        gr.DrawLine(p, TekenArea.Right - 2, TekenArea.Y + 5, TekenArea.X + OpeningEinde, TekenArea.Y + 5)

        gr.DrawLine(Pens.White, TekenArea.X + 8, TekenArea.Y + 6, TekenArea.X + 1, TekenArea.Y + 6)
        gr.DrawLine(Pens.White, TekenArea.X + 1, TekenArea.Y + 6, TekenArea.X + 1, TekenArea.Bottom - 3)
        gr.DrawLine(Pens.White, TekenArea.X, TekenArea.Bottom - 1, TekenArea.Right, TekenArea.Bottom - 1)
        gr.DrawLine(Pens.White, TekenArea.Right - 1, TekenArea.Bottom - 1, TekenArea.Right - 1, TekenArea.Y + 5)
        gr.DrawLine(Pens.White, TekenArea.Right - 3, TekenArea.Y + 6, TekenArea.X + OpeningEinde, TekenArea.Y + 6)
        p.Dispose()


    End Sub
End Class
