Option Explicit On

Public Class Hauptfenster
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Hauptfenster)
    End Sub

    ''' <summary>
    ''' Shows every set position in the Setztabelle with one unit, the value of one chip.
    ''' </summary>
    Private Sub Tisch1_PosChange() Handles Tisch1.PosChange
        Dim Setzwerte As New List(Of Structuren.Setzfeld)
        For Each Pos As Konstanten.Positionen In Tisch1.Setpos
            Setzwerte.Add(New Structuren.Setzfeld With {.Pos = Pos, .Setzwert = 1})
        Next
        Setztabelle1.ShowSetzwerte(Setzwerte)
    End Sub

    ''' <summary>
    ''' TableClear raises no PosChange, so the empty table is shown here.
    ''' </summary>
    Private Sub TischLeeren_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TischLeeren.Click
        Tisch1.TableClear()
        Tisch1_PosChange()
    End Sub
End Class
