' Value types passed between the controls: table settings, and a position with two decimal
' amounts.
Option Explicit On

Public Class Structuren
    Public Structure RouletteInfo
        Dim RouletteModus As Konstanten.RouletteModi
        Dim ZeroTeilung As Konstanten.RouletteAuszahlung
    End Structure

    Public Structure Setzfeld
        Dim Pos As Konstanten.Positionen
        Dim Belegtwert As Decimal
        Dim Setzwert As Decimal
    End Structure
End Class
