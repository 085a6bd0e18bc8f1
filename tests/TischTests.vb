Option Explicit On

Public Class TischTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so T and Meldungen start empty and zero. The
    ''' fixed size sets the grid cells that Punkt maps to pixels.
    ''' </summary>
    Private T As New Tisch With {.Size = New Size(565, 218)}
    Private Meldungen As Integer

    Public Sub New()
        AddHandler T.PosChange, Sub() Meldungen += 1
    End Sub

    <Fact()> _
    Public Sub LinksklickSetztJedePositionEinmalUndSortiert()
        ' The second left click on Plein17 sets nothing new and raises no PosChange. Setpos comes
        ' back sorted by enum value, Plein6 before Plein17.
        Klick(T, 6.5, 1.5)
        Klick(T, 6.5, 1.5)
        Klick(T, 2.5, 0.5)
        Assert.Equal(New List(Of Konstanten.Positionen) From {Konstanten.Positionen.Plein6, Konstanten.Positionen.Plein17}, T.Setpos)
        Assert.Equal(2, Meldungen)
    End Sub

    <Fact()> _
    Public Sub KlickNebenAlleMarkerAendertNichts()
        Klick(T, 13.5, 4.5)
        Assert.Empty(T.Setpos)
        Assert.Equal(0, Meldungen)
    End Sub

    <Fact()> _
    Public Sub KlickAufRedSetztPosition149()
        ' Column 6 of row 4 is the Rouge marker, which the enum places at 149, after Passe,
        ' Manque, Pair and Impair.
        Klick(T, 6, 4.5)
        Assert.Equal(149, CInt(T.Setpos.Single))
        Assert.Equal(Konstanten.Positionen.Rouge, T.Setpos.Single)
    End Sub

    <Fact()> _
    Public Sub SetposZeichnetChipsUndTableClearLeertOhneMeldung()
        T.Setpos = New List(Of Konstanten.Positionen) From {Konstanten.Positionen.Plein17}
        ' Setting Nothing keeps the earlier positions. The Plein17 cell still paints Goldenrod,
        ' and the cell one column to the right does not.
        T.Setpos = Nothing
        Using B As Bitmap = Zeichnen(T)
            Dim P As Point = Punkt(T, 6.5, 1.5)
            Assert.Equal(Color.Goldenrod.ToArgb, B.GetPixel(P.X, P.Y).ToArgb)
            P = Punkt(T, 7.5, 1.5)
            Assert.NotEqual(Color.Goldenrod.ToArgb, B.GetPixel(P.X, P.Y).ToArgb)
        End Using

        ' TableClear empties Setpos without raising PosChange.
        T.TableClear()
        Assert.Empty(T.Setpos)
        Assert.Equal(0, Meldungen)
    End Sub
End Class
