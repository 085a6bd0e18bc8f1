Option Explicit On

Public Class HauptfensterTests
    <Fact()> _
    Public Sub KlicksAufDenTischErscheinenInDerSetztabelle()
        ' Column 6.5, row 1.5 is the Plein17 marker. The form turns a left click there into one
        ' Setztabelle entry worth one unit, and a right click on the same point removes it again.
        Using F As New Hauptfenster
            F.Show()
            Dim T As Tisch = F.Controls.OfType(Of Tisch).Single
            Dim S As Setztabelle = F.Controls.OfType(Of Setztabelle).Single

            Klick(T, 6.5, 1.5)
            Dim Zeile As Structuren.Setzfeld = Gezeigt(S).Single
            Assert.Equal(Konstanten.Positionen.Plein17, Zeile.Pos)
            Assert.Equal(1D, Zeile.Setzwert)
            Klick(T, 6.5, 1.5, MouseButtons.Right)
            Assert.Empty(Gezeigt(S))

            Klick(T, 6.5, 1.5)
            ' The single Button is TischLeeren. Its handler has to show the empty table itself,
            ' because TableClear raises no PosChange.
            F.Controls.OfType(Of Button).Single.PerformClick()
            Assert.Empty(T.Setpos)
            Assert.Empty(Gezeigt(S))
        End Using
    End Sub
End Class
