''' <summary>
''' Shows a borderless strip across the screen that scrolls numbered entries from the
''' two-dimensional arrCk from right to left. Each entry is drawn as a number, its column 0 text and
''' its column 1 text. Timer1_Tick redraws the whole strip each tick while the shared flag sjfs
''' holds "zmsj", and closes the form once it holds "zmsjzz". The mouse pauses scrolling on hover,
''' drags the strip, or resizes it from its top edge. SizeChanged rebuilds both fonts from the new
''' height.
''' </summary>
Public Class ForZmsj
    ''' <summary>
    ''' Left edge of the text in pixels; it moves 3 pixels left per tick and goes negative as the
    ''' text slides off screen.
    ''' </summary>
    Dim psX As Int32

    Dim mouse_offset As Point
    ''' <summary>
    ''' Height at the last mouse press or resize step, used as the base for the new height while the
    ''' top edge is dragged.
    ''' </summary>
    Dim h0 As Integer
    ''' <summary>
    ''' Width of the last measured segment, kept between segments and ticks because each draw first
    ''' advances by the preceding segment's width.
    ''' </summary>
    Dim mySize As SizeF
    Dim dcFont, zwFont As Font

    Dim ztDx As Int32

    Public Sub New()
        InitializeComponent()
        AddHandler Me.MouseDown, AddressOf ForZmsj_MouseDown
        AddHandler Me.Load, AddressOf ForZmsj_Load
    End Sub

    ''' <summary>
    ''' Makes the strip borderless across the screen, starts the text at the right edge and
    ''' starts scrolling.
    ''' </summary>
    Private Sub ForZmsj_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.Left = 0
        Me.Width = SW0
        Me.Height = 60
        h0 = Me.Height
        ' The text restarts 200 pixels left of the right edge, so with SW0 = 1024 scrolling begins
        ' near x = 824.
        psX = SW0 - 200
        sjfs = "zmsj"
        ' sjfs must hold "zmsj" before the timer starts, or Tick draws nothing.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps the cursor's offset and the height for dragging and resizing in MouseMove.
    ''' </summary>
    Private Sub ForZmsj_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        mouse_offset = e.Location
        h0 = Me.Height
    End Sub

    Private Sub ForZmsj_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        MeForm.WindowState = FormWindowState.Maximized
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If sjfs = "zmsj" Then
            Dim myGraphics As Graphics = CreateGraphics()
            Dim myBrush As New SolidBrush(bzColor)
            Dim myBrush2 As New SolidBrush(Color.White)
            Dim myBrush3 As New SolidBrush(Color.Cyan)

            ' Each frame is composed on an off-screen bitmap and copied to the form in one call,
            ' so the strip is never shown half-drawn.
            Dim bp As New Bitmap(Width, Height)
            Dim bmpG As Graphics = Graphics.FromImage(bp)

            psX = psX - 3

            bmpG.Clear(Color.Black)
            ' Length counts every element of the two-dimensional arrCk, so dividing by 3 gives the
            ' row count for three columns: 12 elements give 4 rows. Only columns 0 and 1 are
            ' drawn.
            Dim sgs As Int32 = arrCk.Length / 3

            ' iKd sums the measured widths of all segments, which is the length of one full pass
            ' of the text.
            Dim i, iDf, iKd As Int32
            iDf = psX

            Dim xDx As Int32
            For i = 0 To sgs - 1
                strCm = Space(6) & (i + 1).ToString & ". "
                iDf = iDf + mySize.Width
                xDx = dcFont.Height / 3
                bmpG.DrawString(strCm, zwFont, myBrush2, iDf, xDx)
                mySize = GetWordSize(strCm, zwFont)
                iKd = iKd + mySize.Width
                strCm = arrCk(i, 0) & Space(6)
                iDf = iDf + mySize.Width

                bmpG.DrawString(strCm, dcFont, myBrush3, iDf, 0)
                mySize = GetWordSize(strCm, dcFont)
                iKd = iKd + mySize.Width

                strCm = Space(6) & arrCk(i, 1)
                iDf = iDf + mySize.Width

                mySize = GetWordSize(strCm, zwFont)
                ' Centres the column 1 text vertically: with Height 60 and a measured height of
                ' 28, it is drawn at y = 16.
                xDx = (Height - mySize.Height) / 2
                bmpG.DrawString(strCm, zwFont, myBrush, iDf, xDx)
                iKd = iKd + mySize.Width
            Next

            ' Once the strip has moved left by more than the total text width, everything has left
            ' the screen and scrolling restarts. With iKd = 900, psX = -903 restarts but -900 does
            ' not.
            If (0 - psX) > iKd Then
                psX = SW0 - 200
            End If

            myGraphics.DrawImageUnscaled(bp, 0, 0)
            bmpG.Dispose() : bp.Dispose() : myGraphics.Dispose()
            myBrush.Dispose() : myBrush2.Dispose() : myBrush3.Dispose()
        ElseIf sjfs = "zmsjzz" Then
            Me.Close()
            Timer1.Enabled = False
        End If
    End Sub

    Private Sub ForZmsj_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        Timer1.Enabled = False
    End Sub

    Private Sub ForZmsj_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        Timer1.Enabled = True
    End Sub

    Private Sub ForZmsj_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Dim p, p0 As Point
        ' The top 3 pixels act as a resize grip: the top edge follows the cursor and the height
        ' changes by the opposite amount, so the bottom edge stays put.
        If e.Y <= 3 Then
            Me.Cursor = Cursors.SizeNS
            If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
                ' MousePosition is in screen coordinates, so subtracting the press offset gives
                ' the form's new top-left corner; findform is resolved at run time through late
                ' binding.
                p0 = sender.findform.MousePosition
                p = p0
                p.Offset(-mouse_offset.X, -mouse_offset.Y)
                sender.findform.top = p.Y

                ' Example: h0 = 60, pressed at y = 2, cursor now at y = -8 gives 60 - (-10) = 70,
                ' which is then clamped to 32..200.
                Me.Height = h0 - (e.Y - mouse_offset.Y)
                If Me.Height < 32 Then Me.Height = 32
                If Me.Height > 200 Then Me.Height = 200
                h0 = Me.Height
            End If
            Exit Sub
        End If
        Me.Cursor = Cursors.Arrow
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            p0 = sender.findform.MousePosition
            p = p0
            p.Offset(-mouse_offset.X, -mouse_offset.Y)
            sender.findform.Location = p
        End If
    End Sub

    Private Sub ForZmsj_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Dim h As Int32 = Me.Height
        ' A height of 60 gives a 30 point Arial font and a 20 point zwFont. Heights outside
        ' 20..200 keep the old fonts, and Timer1_Tick needs both fonts created here.
        If h <= 200 And h >= 20 Then
            ztDx = h / 2
            dcFont = New Font("Arial", ztDx, FontStyle.Bold)
            zwFont = New Font("宋体", CInt(2 * ztDx / 3), FontStyle.Bold)
        End If
    End Sub
End Class
