' Draws a title and one text row per betting position. ShowSetzwerte replaces the stored rows and
' forces a repaint.
Option Explicit On

Imports System.Drawing

Public Class Setztabelle
    Private Setzfeld As New List(Of Structuren.Setzfeld)

    Public Sub ShowSetzwerte(ByVal SF As List(Of Structuren.Setzfeld))
        ' The caller's list is copied, so later changes to it do not show until the next call.
        Setzfeld.Clear()
        Setzfeld.AddRange(SF.ToArray)
        Me.Invalidate()
    End Sub

    Private Sub Setztabelle_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        e.Graphics.DrawString("Setztabelle", Me.Font, Brushes.Black, 5, 5)
        Dim Y As Integer = 20
        For I As Integer = 0 To Setzfeld.Count - 1
            e.Graphics.DrawString(Setzfeld(I).Pos.ToString, Me.Font, Brushes.Black, 5, Y)
            ' Stakes show with two decimals at x = 60, and each row moves down by one font height.
            e.Graphics.DrawString(Setzfeld(I).Setzwert.ToString("F2"), Me.Font, Brushes.Black, 60, Y)
            Y += Me.Font.Height
        Next
    End Sub
End Class
