''' <summary>
''' Previews a two-colour theme picked by name. Each combo change sets its swatch and invalidates
''' Panel1. Panel1's Paint handler rebuilds the whole preview from the current selections, so the
''' preview holds no colour state of its own.
''' </summary>
Public Class frmTheme

    Private Sub cmboFirstColor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmboFirstColor.SelectedIndexChanged
        PictureBox1.BackColor = Color.FromName(cmboFirstColor.GetItemText(cmboFirstColor.SelectedItem))
        Panel1.Invalidate()
    End Sub

    Private Sub cmboSecondColor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmboSecondColor.SelectedIndexChanged
        PictureBox2.BackColor = Color.FromName(cmboSecondColor.GetItemText(cmboSecondColor.SelectedItem))
        Panel1.Invalidate()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel1.Invalidate()
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        Try
            ' Drawing goes to an off-screen bitmap that is copied to the panel in one step. A
            ' zero-size panel makes the Bitmap constructor throw, and the empty Catch swallows
            ' this, leaving the panel unpainted.
            Dim b As Bitmap = New Bitmap(Panel1.Width, Panel1.Height)
            Dim g As Graphics = Graphics.FromImage(b)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim rec As Rectangle = New Rectangle(0, 0, Panel1.Width, Panel1.Height)
            ' Both colours get alpha 100 and blend along a 45-degree diagonal.
            Dim lgBrush As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush _
                                                             (rec, _
                                                             Color.FromArgb(100, Color.FromName(cmboFirstColor.GetItemText(cmboFirstColor.SelectedItem))), _
                                                             Color.FromArgb(100, Color.FromName(cmboSecondColor.GetItemText(cmboSecondColor.SelectedItem))), _
                                                             45)
            g.FillRectangle(lgBrush, rec)
            lgBrush.Dispose()
            ' Lines every 4 pixels brighten by 2 each: y=0 is level 40 and y=8 is 44. The level
            ' stops at 254, since 252 is the last value below 253.
            Dim colorLevel As Integer = 40
            For i As Integer = 0 To Panel1.Height - 1 Step 4
                Dim linePen As New Pen(Color.FromArgb(65, colorLevel, colorLevel, colorLevel))
                g.DrawLine(linePen, 0, i, Panel1.Width, i)
                linePen.Dispose()
                If colorLevel < 253 Then
                    colorLevel += 2
                End If
            Next
            e.Graphics.DrawImageUnscaled(b, 0, 0)
            g.Dispose()
            b.Dispose()
        Catch ex As Exception
        End Try
    End Sub

End Class
