' Label that, when xFillEmptySpace is True, draws its text followed by a dotted leader across the
' remaining measured width; otherwise it paints as a normal LabelControl.
Imports DevExpress.XtraEditors

Public Class xSpaceLabel
    Inherits LabelControl

#Region " Variables "
    Private _FillEmptySpace As Boolean = True  'backward compatability
#End Region

#Region " Properties "
    Public Property xFillEmptySpace() As Boolean
        Get
            Return _FillEmptySpace
        End Get
        Set(ByVal Value As Boolean)
            _FillEmptySpace = Value
            ' Repaints so the switch takes effect at once.
            Invalidate()
        End Set
    End Property
#End Region

#Region "Methods"
    Protected Overrides Sub OnPaint(ByVal e As _
           System.Windows.Forms.PaintEventArgs)
        If Not _FillEmptySpace Then
            MyBase.OnPaint(e)
            Exit Sub
        End If

        Dim g As Graphics = e.Graphics
        Dim width As Integer = e.ClipRectangle.Width * 2
        Dim textwidth As Integer = CInt(g.MeasureString(Text, Font, width).Width)
        Dim emptywidth As Integer = width - textwidth

        ' Text wider than the measuring width falls back to normal painting.
        If emptywidth < 0 Then
            MyBase.OnPaint(e)
            Exit Sub
        End If

        Using brush As New SolidBrush(Me.ForeColor)
            Dim pointwidth As Integer = CInt(g.MeasureString(".", Font, width).Width)

            ' Number of dot widths that fit, e.g. 200 px of empty space and 4 px dots give 50.
            Dim dotcount As Integer = CInt(Math.Floor(emptywidth / pointwidth))

            If dotcount < 0 Then
                MyBase.OnPaint(e)
                Exit Sub
            End If

            ' Replace turns each pair of spaces into " .", so every second character is a dot:
            ' with dotcount 5 the leader is space, dot, space, dot, space.
            g.DrawString(Text & Space(dotcount).Replace("  ", " ."), Font, brush, 0, 0)
        End Using

    End Sub

#End Region
End Class
