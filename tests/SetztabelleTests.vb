Option Explicit On

Public Class SetztabelleTests
    <Fact()> _
    Public Sub ShowSetzwerteZeichnetEineKopieDerEintraege()
        Dim S As New Setztabelle
        Dim Werte As New List(Of Structuren.Setzfeld) From {
            New Structuren.Setzfeld With {.Pos = Konstanten.Positionen.Plein0, .Setzwert = 1},
            New Structuren.Setzfeld With {.Pos = Konstanten.Positionen.Rouge, .Setzwert = 2}}
        S.ShowSetzwerte(Werte)
        Assert.Equal(2, Zeilen(S))

        ' Clearing the caller's list still leaves both rows drawn, so ShowSetzwerte keeps its own
        ' copy. Only a second call with the emptied list clears the table.
        Werte.Clear()
        Assert.Equal(2, Zeilen(S))
        S.ShowSetzwerte(Werte)
        Assert.Equal(0, Zeilen(S))

        ' ShowSetzwerte does not accept Nothing: it throws NullReferenceException.
        Assert.Throws(Of NullReferenceException)(Sub() S.ShowSetzwerte(Nothing))
    End Sub
End Class
