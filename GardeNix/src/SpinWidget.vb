' Shows an animated busy indicator by cycling an index through eight ImageList frames and drawing
' each one centred in the control. A background thread advances the index and sleeps Interval
' milliseconds per step. Start launches that thread only when none is held. Stop sets the stopme
' flag and aborts the thread. When the thread exits, its Finally clears the shared reference only
' if that reference still points to itself. Painting redraws the current frame, with white treated
' as transparent through the ImageAttributes set up at Load.
Imports System.Threading

Public Class SpinWidget

    ''' <summary>
    ''' Current frame index, from 0 to 7, shared by the animation thread, Reset and OnPaint.
    ''' </summary>
    Dim which As Integer = 0
    ''' <summary>
    ''' Stays Nothing until the Load handler creates it.
    ''' </summary>
    Dim ia As System.Drawing.Imaging.ImageAttributes

    ''' <summary>
    ''' Animation thread; Nothing means no animation is running, which is the only case in which
    ''' Start launches a new one.
    ''' </summary>
    Dim t As Thread

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.SetStyle(ControlStyles.UserPaint, True)

        ' Hidden until StartAndShow or a caller makes it visible.
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Milliseconds per frame; the default 125 gives eight frames, one full cycle, per second.
    ''' </summary>
    Private m_Interval As Integer = 125
    Public Sub Start()
        If Me.t Is Nothing Then
            Try

                ' Cleared before launching so that a stop request left from an earlier run does
                ' not end the new loop at once.
                stopme = False
                t = New Threading.Thread(AddressOf Me.proc)
                ' A background thread does not keep the process alive on exit.
                t.IsBackground = True
                t.Name = "SpinWidget_" & Me.Name
                t.Start()
                ' Draws the current frame immediately instead of waiting for the thread's first
                ' pass.
                drawGraphic(which)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Public Sub StartAndShow()
        Try
            Me.Visible = True
            Start()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub [Stop]()
        Try
            stopme = True
            Try
                ' Wrapped because t may already be Nothing once the thread's Finally has run.
                t.Abort()
            Catch ex As Exception
            End Try
            t = Nothing

        Catch ex As Exception
        End Try
    End Sub

    Public Sub StopAndHide()
        Me.Visible = False
        Me.Stop()
    End Sub

    Dim stopme As Boolean
    Private Sub proc()
        Try
            Do
                Try
                    drawGraphic(which)

                    which += 1
                    ' Wraps after the last frame, so 7 becomes 8 and then resets to 0.
                    If which = 8 Then which = 0

                    Application.DoEvents()
                    ' Sleeps in two halves with DoEvents between them; with Interval 125,
                    ' CInt(62.5) rounds half to even, giving 62, so each step sleeps 124 ms.
                    System.Threading.Thread.Sleep(CInt(Interval / 2))
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(CInt(Interval / 2))

                Catch ex As Exception
                End Try

            Loop Until Me.stopme

            ' Clears the flag after a normal exit from the loop.
            Me.stopme = False
        Catch ex As Exception
            If TypeOf ex Is System.Threading.ThreadAbortException Then

            End If

        Finally
            ' After Stop, t may already be a thread that a later Start launched; that one is left
            ' running.
            If t Is Thread.CurrentThread Then
                Try
                    t.Abort()
                Catch ex As Exception
                End Try
                t = Nothing
                Me.stopme = False
            End If
        End Try
    End Sub

    Sub Reset()
        Try
            ' Rewinds to the first frame and draws it without touching the thread.
            which = 0
            drawGraphic(which)
        Catch ex As Exception
        End Try
    End Sub

    Public Property Interval() As Integer
        Get
            Return m_Interval
        End Get
        Set(ByVal Value As Integer)
            m_Interval = Value
        End Set
    End Property


    Private Sub SpinWidget_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SpinWidget_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
        Catch ex As Exception
        End Try
    End Sub

    Private Sub drawGraphic(ByVal i As Integer)
        Try
            Using Surface As Graphics = Me.CreateGraphics
                drawGraphic(Surface, i)
            End Using

        Catch ex As Exception
        End Try
    End Sub

    Private Sub drawGraphic(ByVal g As Graphics, ByVal i As Integer)
        Try
            ' Centres a 16x16 frame; for a 50x30 control the destination starts at (17, 7), and
            ' only the image's top-left 16x16 pixels are copied.
            g.DrawImage(ImageList1.Images(which), New Rectangle(CInt((Me.Width - 16) / 2), CInt((Me.Height - 16) / 2), 16, 16), 0, 0, 16, 16, GraphicsUnit.Pixel, Me.ia)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SpinWidget_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.BackColorChanged
    End Sub

    Private Sub SpinWidget_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
    End Sub

    Private Sub SpinWidget_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ia = New System.Drawing.Imaging.ImageAttributes()
            ' Makes pure white pixels of each frame transparent.
            ia.SetColorKey(Color.White, Color.White)
        Catch ex As Exception
        End Try
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            ' Redraws the current frame whenever Windows repaints, including after a resize, since
            ' ResizeRedraw is set.
            drawGraphic(e.Graphics, which)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SpinWidget_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Ends any running animation thread when the control is disposed.
        If Not (t Is Nothing) Then
            Try
                Try
                    t.Abort()
                Catch ex As Exception
                End Try
                t = Nothing
            Catch ex As Exception
            End Try
        End If
    End Sub
End Class
