Option Explicit On

' Mono's Windows Forms is not safe to use from several threads at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Paints and clicks the controls as the screen does, and reads back what they draw.
''' </summary>
Module Hilfen
    Function Zeichnen(ByVal C As Control) As Bitmap
        Dim B As New Bitmap(C.Width, C.Height)
        C.DrawToBitmap(B, New Rectangle(0, 0, C.Width, C.Height))
        Return B
    End Function

    ''' <summary>
    ''' Paints first, since Tisch computes its grid when it paints, then releases the mouse at a
    ''' point given in grid cells: column 0 is zero, row 4 the even chances.
    ''' </summary>
    Sub Klick(ByVal T As Tisch, ByVal Spalte As Double, ByVal Zeile As Double, Optional ByVal Taste As MouseButtons = MouseButtons.Left)
        Zeichnen(T).Dispose()
        Dim P As Point = Punkt(T, Spalte, Zeile)
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(T, New Object() {New MouseEventArgs(Taste, 1, P.X, P.Y, 0)})
    End Sub

    Function Punkt(ByVal T As Tisch, ByVal Spalte As Double, ByVal Zeile As Double) As Point
        Return New Point(CInt(5 + Spalte * ((T.Width - 5) \ 14)), CInt(18 + Zeile * ((T.Height - 18) \ 5)))
    End Function

    ''' <summary>
    ''' The entries that Setztabelle holds to draw.
    ''' </summary>
    Function Gezeigt(ByVal S As Setztabelle) As List(Of Structuren.Setzfeld)
        Return GetType(Setztabelle).GetField("Setzfeld", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(S)
    End Function

    ''' <summary>
    ''' Counts the rows that Setztabelle draws below its title, one font height each from y 20,
    ''' by the dark pixels in the middle third of each row.
    ''' </summary>
    Function Zeilen(ByVal S As Setztabelle) As Integer
        Dim H As Integer = S.Font.Height
        Dim Anzahl As Integer = 0
        Using B As Bitmap = Zeichnen(S)
            For Zeile As Integer = 0 To (B.Height - 20) \ H - 1
                For Y As Integer = 20 + Zeile * H + H \ 3 To 20 + Zeile * H + 2 * H \ 3
                    For X As Integer = 0 To B.Width - 1
                        If B.GetPixel(X, Y).R < 128 Then Anzahl = Zeile + 1
                    Next
                Next
            Next
        End Using
        Return Anzahl
    End Function
End Module
