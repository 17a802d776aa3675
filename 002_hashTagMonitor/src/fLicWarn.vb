' Shows a dialog that closes with OK from Register or Cancel from Cancel, and opens a product web
' page when the logo is clicked. On load the window is clipped to a shape with rounded top
' corners. A label acts as a drag bar through three shared fields: MouseDown records the start
' points, MouseMove uses them only while the flag is set, and MouseUp clears it.
Imports System.Drawing.Drawing2D

Partial Public Class fLicWarn

    Private bDrag As Boolean = False

    Private pntMStart As Point

    Private pntFStart As Point

    Public Sub New()
        InitializeComponent()
        ' MouseDown is wired here instead of with Handles; without this line bDrag never becomes
        ' True and dragging never starts.
        AddHandler lbDragBar.MouseDown, AddressOf lbDragBar_MouseDown
    End Sub

    Private Sub picLogo_Click(sender As System.Object, e As System.EventArgs) Handles picLogo.Click
        Try
            System.Diagnostics.Process.Start("http://www.vendor.example/Products.aspx")


        Catch ex As Exception

        End Try

    End Sub


    Private Sub picBuy_Click(sender As System.Object, e As System.EventArgs)
        Try
            System.Diagnostics.Process.Start("http://www.vendor.example/Products.aspx")


        Catch ex As Exception

        End Try

    End Sub

    Private Sub fLicWarn_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try

            ' Here, we make a 40 x 40 pixel variable, and set the number into the variable
            ' called "diameter".
            Dim diameter As Integer = 40

            ' Now we create a GraphicsPath type variable (a special type of variable
            ' used in drawing graphics.

            Dim gP As New GraphicsPath

            ' We start the design of the figure
            gP.StartFigure()

            ' We draw an arc, and then another one, which
            ' creates our rounded figure
            gP.AddArc(New Rectangle(0, 0, diameter, diameter), 180, 90)
            ' The region comes from the form size at load only, so a later resize keeps the old
            ' shape. On a 300-wide form this top line runs from x 20 to 260 and the right arc
            ' spans 260 to 300. The right and bottom edges are straight, so only the top corners
            ' are rounded.
            gP.AddLine(diameter \ 2, 0, Me.Width - diameter, 0)
            gP.AddArc(New Rectangle(Me.Width - diameter, 0, diameter, diameter), -90, 90)
            gP.AddLine(Me.Width, diameter \ 2, Me.Width, Me.Height)
            gP.AddLine(Me.Width, Me.Height, 0, Me.Height)

            ' Close our figure.
            gP.CloseFigure()

            ' Apply the figure to our form as a Region
            Me.Region = New Region(gP)

            ' Correct our fonts and size 
            My.Forms.hTagMonitor.AdjustFonts(Me)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Setting DialogResult closes a form shown with ShowDialog and returns this value from
            ' that call.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdRegister_Click(sender As System.Object, e As System.EventArgs) Handles cmdRegister.Click
        Try
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception

        End Try
    End Sub

    Private Sub lbMessage_Click(sender As System.Object, e As System.EventArgs) Handles lbMessage.Click

    End Sub

   
    Private Sub lbDragBar_Click(sender As System.Object, e As System.EventArgs) Handles lbDragBar.Click

    End Sub

    Private Sub lbDragBar_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                Me.bDrag = True
                ' Both start points are in screen coordinates, so the offsets do not drift as the
                ' label moves with the form.
                Me.pntMStart = Me.lbDragBar.PointToScreen(New Point(e.X, e.Y))
                Me.pntFStart = Me.Location
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lbDragBar_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lbDragBar.MouseMove
        Try
            If bDrag Then
                Dim pnt As Point = Me.lbDragBar.PointToScreen(New Point(e.X, e.Y))

                ' The form moves by the cursor's travel since MouseDown: cursor starting at screen
                ' X 500, form at Left 100, cursor now at 530 gives iX 30 and Left 130.
                Dim iX As Integer = pnt.X - Me.pntMStart.X

                Me.Left = Me.pntFStart.X + iX

                Dim iY As Integer = pnt.Y - Me.pntMStart.Y

                Me.Top = Me.pntFStart.Y + iY
            End If


        Catch ex As Exception

        End Try
    End Sub

    Private Sub lbDragBar_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lbDragBar.MouseUp
        Try
            ' Clearing the flag stops MouseMove from moving the form until the next left press.
            Me.bDrag = False
        Catch ex As Exception
            Me.bDrag = False

            Me.Opacity = 1.0

        End Try
    End Sub
End Class
