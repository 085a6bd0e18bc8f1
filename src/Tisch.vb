' Draws a roulette betting layout on a grid of 14 columns by 5 rows scaled to the control's size,
' and lets the user place or remove chips by clicking. Each paint recomputes the cell size, then
' draws grid lines, numbers and labels, the chips, and an optional translucent cover. Chips are
' stored as position indices in one list. GetFeldPos turns an index into a square marker that is
' used both for drawing and for mouse hit tests. Clicks change the list and raise PosChange, while
' Setpos and TableClear let the host read, replace or empty it.
Option Explicit On 

Imports System.Drawing

Public Class Tisch

#Region "Ereignisse"
    ''' <summary>
    ''' Raised after a left click adds a new index, or after any right click on a marker even if
    ''' that index was not set; TableClear and the Setpos setter do not raise it.
    ''' </summary>
    Public Event PosChange()
#End Region

#Region "Membervariablen"
    Private ChipPos(Konstanten.AnzahlSetzfelder) As Rectangle

    Private ExtraPos As Rectangle

    'GRIDSIZE
    Private FeldW As Integer = 10
    ''' <summary>
    ''' Cell size in pixels; the start values only hold until the first paint, when CalcFeldBreite
    ''' derives both from the control size.
    ''' </summary>
    Private FeldH As Integer = 10

    'Start
    Private TopStart As Integer = 18
    ''' <summary>
    ''' Offsets of the grid's top-left corner from the control's edge; cell and marker positions are
    ''' computed from them plus multiples of FeldW and FeldH.
    ''' </summary>
    Private LeftStart As Integer = 5
    ''' <summary>
    ''' Reused text rectangle; PaintZahlen widens it for the label fields, so its size must be reset
    ''' by CalcFeldBreite before each number pass.
    ''' </summary>
    Private ZahlRec As Rectangle
    ''' <summary>
    ''' Scratch rectangle filled by GetFeldPos; callers receive a copy because Rectangle is a
    ''' structure.
    ''' </summary>
    Private MarkRec As Rectangle
    Private SFormat As New StringFormat
    ''' <summary>
    ''' Cover area spanning all 14 columns over the four upper rows, which leaves the bottom label
    ''' row uncovered.
    ''' </summary>
    Private extraFeld As Rectangle
    Private showextra As Boolean = False

    'Daten
    Private iSetzpos As New List(Of Konstanten.Positionen)
#End Region

#Region "Initialisierung"
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Every resize repaints, and the repaint recomputes the cell size for the new bounds.
        Me.ResizeRedraw = True
    End Sub
#End Region

#Region "Methoden"

    ''' <summary>
    ''' Die spätere Breite der Zahlenfelder wird hier nur einmal berechnet
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CalcFeldBreite()
        ' Integer division splits the free area into 14 columns and 5 rows and drops the
        ' remainder; e.g. width 425 gives (425 - 5) \ 14 = 30 and height 118 gives (118 - 18) \ 5
        ' = 20.
        Dim Breite As Integer = Me.Width - LeftStart
        FeldW = Breite \ 14
        Dim Hoehe As Integer = Me.Height - TopStart
        FeldH = Hoehe \ 5

        ZahlRec.Height = FeldH
        ZahlRec.Width = FeldW

        SFormat.Alignment = StringAlignment.Center
        SFormat.LineAlignment = StringAlignment.Center

        extraFeld.X = LeftStart
        extraFeld.Y = TopStart
        extraFeld.Width = FeldW * 14
        extraFeld.Height = FeldH * 4
    End Sub

    ''' <summary>
    ''' Zeichnet die Zahlenfelder.
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PaintZahlen(ByVal e As Graphics)
        ' Numbers run column by column from the left, three per column from the bottom row upward,
        ' so 1 is bottom left and 3 is at the top of that column.
        Dim Zahl As Integer = 1
        Dim SolidBr As New SolidBrush(Color.Wheat)

        For I As Integer = 0 To 11
            For J As Integer = 2 To 0 Step -1
                Select Case Zahl
                    ' Numbers in this list are drawn in maroon, and the rest of 1 to 36 in black.
                    Case 1, 3, 5, 7, 9, 12, 14, 16, 18, 19, 21, 23, 25, 27, 30, 32, 34, 36
                        SolidBr.Color = Color.Maroon
                    Case 0
                        SolidBr.Color = Color.Green
                    Case Else
                        SolidBr.Color = Color.Black
                End Select

                ' The column is shifted one cell right because column 0 holds zero, and J counts
                ' rows from the top; e.g. number 17 is drawn at I = 5, J = 1.
                ZahlRec.X = I * ZahlRec.Width + ZahlRec.Width + LeftStart
                ZahlRec.Y = J * ZahlRec.Height + TopStart
                e.DrawString(Zahl, Font, SolidBr, ZahlRec, SFormat)

                Zahl += 1
            Next
        Next

        'Zero
        SolidBr.Color = System.Drawing.Color.Green
        ZahlRec.X = LeftStart
        ' Zero fills one cell in the middle row of column 0.
        ZahlRec.Y = 1 * ZahlRec.Height + TopStart
        e.DrawString("0", Font, SolidBr, ZahlRec, SFormat)

        SolidBr.Color = Color.DimGray
        ' Dozen labels fill row 3, each four cells wide, starting at columns 1, 5 and 9.
        ZahlRec.Width = FeldW * 4
        ZahlRec.Y = FeldH * 3 + TopStart
        ZahlRec.X = LeftStart + FeldW
        SolidBr.Color = Color.Black
        e.DrawString("1-12", Me.Font, SolidBr, ZahlRec, SFormat)

        ZahlRec.X = LeftStart + FeldW * 5
        e.DrawString("13-24", Font, SolidBr, ZahlRec, SFormat)

        ZahlRec.X = LeftStart + FeldW * 9
        e.DrawString("25-36", Font, SolidBr, ZahlRec, SFormat)

        ' Row 4 holds six two-cell labels starting at columns 1, 3, 5, 7, 9 and 11.
        ZahlRec.Y = FeldH * 4 + TopStart
        ZahlRec.Width = FeldW * 2

        ZahlRec.X = LeftStart + FeldW
        e.DrawString("1-18", Font, SolidBr, ZahlRec, SFormat)
        ZahlRec.X = LeftStart + FeldW * 3
        e.DrawString("IMP", Font, SolidBr, ZahlRec, SFormat)

        ZahlRec.X = LeftStart + FeldW * 9
        e.DrawString("PAIR", Font, SolidBr, ZahlRec, SFormat)

        ZahlRec.X = LeftStart + FeldW * 5
        e.DrawString("RED", Font, SolidBr, ZahlRec, SFormat)

        ZahlRec.X = LeftStart + FeldW * 7
        e.DrawString("BLK", Font, SolidBr, ZahlRec, SFormat)

        ZahlRec.X = LeftStart + FeldW * 11
        e.DrawString("19-36", Font, SolidBr, ZahlRec, SFormat)
        SolidBr.Dispose()
    End Sub

    ''' <summary>
    ''' Zeichnet das unterliegende Gitter.
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PaintGitter(ByVal e As Graphics)

        ' Lines at rows 0 to 3 span all 14 columns, while the lines at rows 4 and 5 run only from
        ' column 1 to column 13, framing the label rows.
        For I As Integer = 0 To 3
            e.DrawLine(Pens.DimGray, LeftStart, I * FeldH + TopStart, LeftStart + 14 * FeldW, I * FeldH + TopStart)
        Next
        e.DrawLine(Pens.DimGray, LeftStart + FeldW, 4 * FeldH + TopStart, LeftStart + 13 * FeldW, 4 * FeldH + TopStart)
        e.DrawLine(Pens.DimGray, LeftStart + FeldW, 5 * FeldH + TopStart, LeftStart + 13 * FeldW, 5 * FeldH + TopStart)

        ' Every column is divided only across the three number rows.
        For I As Integer = 0 To 14
            e.DrawLine(Pens.DimGray, I * FeldW + LeftStart, TopStart, I * FeldW + LeftStart, 3 * FeldH + TopStart)
        Next

        ' Below the numbers, lines at columns 1, 5, 9 and 13 bound the dozen fields through both
        ' label rows, and lines at 3, 7 and 11 split only row 4 into two-cell fields.
        Dim zähl As Integer = 1
        e.DrawLine(Pens.DimGray, zähl * FeldW + LeftStart, TopStart + 3 * FeldH, zähl * FeldW + LeftStart, 5 * FeldH + TopStart)
        zähl = 5
        e.DrawLine(Pens.DimGray, zähl * FeldW + LeftStart, TopStart + 3 * FeldH, zähl * FeldW + LeftStart, 5 * FeldH + TopStart)
        zähl = 9
        e.DrawLine(Pens.DimGray, zähl * FeldW + LeftStart, TopStart + 3 * FeldH, zähl * FeldW + LeftStart, 5 * FeldH + TopStart)
        zähl = 13
        e.DrawLine(Pens.DimGray, zähl * FeldW + LeftStart, TopStart + 3 * FeldH, zähl * FeldW + LeftStart, 5 * FeldH + TopStart)

        zähl = 3
        e.DrawLine(Pens.DimGray, zähl * FeldW + LeftStart, TopStart + 4 * FeldH, zähl * FeldW + LeftStart, 5 * FeldH + TopStart)
        zähl = 7
        e.DrawLine(Pens.DimGray, zähl * FeldW + LeftStart, TopStart + 4 * FeldH, zähl * FeldW + LeftStart, 5 * FeldH + TopStart)
        zähl = 11
        e.DrawLine(Pens.DimGray, zähl * FeldW + LeftStart, TopStart + 4 * FeldH, zähl * FeldW + LeftStart, 5 * FeldH + TopStart)
    End Sub

    ''' <summary>
    ''' Malt die Setzfelder
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PaintChips(ByVal e As Graphics)
        ' Each stored index becomes a goldenrod disc with a white rim, drawn after the text so
        ' that the chips cover it.
        For I As Integer = 0 To iSetzpos.Count - 1
            e.FillEllipse(Brushes.Goldenrod, GetFeldPos(iSetzpos(I)))
            e.DrawEllipse(Pens.White, GetFeldPos(iSetzpos(I)))
        Next
    End Sub

    ''' <summary>
    ''' Maps a position index to its chip marker. Feld1 to Feld4 centre a marker on the horizontal
    ''' grid lines at rows 0 to 3, so the marker straddles two rows, while Oben, Oben2, Oben3, Unten
    ''' and Unten2 place it inside rows 0 to 4. Adding FeldW / 2 to x moves a marker from inside a
    ''' column onto the line to its right.
    ''' </summary>
    Private Function GetFeldPos(ByVal welches As Integer) As Rectangle
        MarkRec.Width = FeldW - 4
        MarkRec.Height = FeldH - 4
        Dim vers As Integer
        ' The / operator divides as floating point, so an odd cell size gives half pixels, which
        ' are rounded when stored into the Integer rectangle fields.
        Dim Feld1 = ((TopStart - FeldH / 2) + 2)
        Dim Feld2 = ((TopStart + FeldH) - FeldH / 2) + 2
        Dim Feld3 = ((TopStart + FeldH * 2) - FeldH / 2) + 2
        Dim Feld4 = ((TopStart + FeldH * 3) - FeldH / 2) + 2

        Dim Oben = TopStart + 2
        Dim Oben2 = TopStart + FeldH + 2
        Dim Oben3 = TopStart + FeldH * 2 + 2
        Dim Unten = TopStart + FeldH * 3 + 2
        Dim Unten2 = TopStart + FeldH * 4 + 2

        Select Case welches
            Case 0
                MarkRec.Y = TopStart + FeldH + 2
                MarkRec.X = LeftStart + 4
            ' For numbers 1 to 36, n Mod 3 picks the row (1 bottom, 2 middle, 0 top) and (n - 1) \
            ' 3 picks the column after zero, matching PaintZahlen; e.g. 17 gives the middle row of
            ' column 6.
            Case Is < 37
                Dim welche As Integer = welches Mod 3
                If welche = 1 Then
                    MarkRec.Y = TopStart + FeldH * 2 + 2
                ElseIf welche = 0 Then
                    MarkRec.Y = TopStart + 2
                ElseIf welche = 2 Then
                    MarkRec.Y = TopStart + FeldH + 2
                End If
                Dim von As Integer = (welches - 1) \ 3
                MarkRec.X = LeftStart + von * FeldW + 4 + FeldW
            ' Indices 37 and 38 sit near the line between zero and column 1, straddling the lower
            ' and upper row boundaries; their x does not add LeftStart.
            Case 37
                MarkRec.X = FeldW - 1
                MarkRec.Y = Feld3
            Case 38
                MarkRec.X = FeldW - 1
                MarkRec.Y = Feld2
            ' Indices 39 to 50 straddle the top edge of columns 1 to 12, one per column.
            Case Is < 51
                Dim von As Integer = welches - 39
                MarkRec.Y = Feld1
                MarkRec.X = LeftStart + von * FeldW + 4 + FeldW
            ' Indices 51 to 61 straddle the bottom edge of the number rows, centred on the line
            ' between columns k and k + 1, where k = n - 50.
            Case Is < 62
                Dim von As Integer = welches - 51 + 1
                MarkRec.Y = Feld4
                MarkRec.X = LeftStart + von * FeldW + FeldW / 2 + 4
            Case 62
                MarkRec.Y = Feld4
                MarkRec.X = FeldW
            ' Indices 63 to 84 come in pairs per inner column line. Even offsets straddle the row
            ' 1/2 boundary and odd offsets the row 0/1 boundary, on the line right of column (n -
            ' 63) \ 2 + 1. E.g. 66 has offset 3, which is odd, so it sits at row 0/1 between
            ' columns 2 and 3.
            Case Is < 85
                Dim von As Integer = welches - 63
                If von Mod 2 = 1 Then
                    MarkRec.Y = Feld2
                    von -= 1
                Else
                    MarkRec.Y = Feld3
                End If
                von = (von / 2) Mod 12 + 1
                MarkRec.X = LeftStart + von * FeldW + FeldW / 2 + 4
            ' Indices 85 to 87 sit on the line between zero and column 1, inside rows 0, 1 and 2.
            Case 87
                MarkRec.X = LeftStart + FeldW / 2 + 4
                MarkRec.Y = Oben
            Case 86
                MarkRec.X = LeftStart + FeldW / 2 + 4
                MarkRec.Y = Oben2
            Case 85
                MarkRec.X = LeftStart + FeldW / 2 + 4
                MarkRec.Y = Oben3
            ' Indices 88 to 144 come in fives per column c = (n - 88) \ 5 + 1. Remainders 0 and 1
            ' straddle the row 1/2 and row 0/1 boundaries inside the column, and remainders 2 to 4
            ' sit on its right line in rows 2, 1 and 0. E.g. 95 has offset 7 and remainder 2, so
            ' it sits in row 2 between columns 2 and 3.
            Case Is < 145
                Dim von As Integer = welches - 88
                Select Case von Mod 5
                    Case 0
                        MarkRec.Y = Feld3
                        vers = 0
                    Case 1
                        MarkRec.Y = Feld2
                        von -= 1
                        vers = 0
                    Case 2
                        MarkRec.Y = Oben3
                        von -= 2
                        vers = FeldW / 2
                    Case 3
                        MarkRec.Y = Oben2
                        von -= 3
                        vers = FeldW / 2
                    Case 4
                        MarkRec.Y = Oben
                        von -= 4
                        vers = FeldW / 2
                End Select
                von = (von / 5) Mod 12 + 1
                MarkRec.X = LeftStart + von * FeldW + vers + 4
            ' Indices 145 to 150 are the row 4 label fields: 146 is 1-18, 148 IMP, 149 RED, 150
            ' BLK, 147 PAIR and 145 19-36.
            Case 146
                MarkRec.Y = Unten2
                MarkRec.X = LeftStart + 1 * FeldW + FeldW / 2 + 4
            Case 147
                MarkRec.Y = Unten2
                MarkRec.X = LeftStart + 9 * FeldW + FeldW / 2 + 4
            Case 149
                MarkRec.Y = Unten2
                MarkRec.X = LeftStart + 5 * FeldW + FeldW / 2 + 4
            Case 150
                MarkRec.Y = Unten2
                MarkRec.X = LeftStart + 7 * FeldW + FeldW / 2 + 4
            Case 145
                MarkRec.Y = Unten2
                MarkRec.X = LeftStart + 11 * FeldW + FeldW / 2 + 4
            Case 148
                MarkRec.Y = Unten2
                MarkRec.X = LeftStart + 3 * FeldW + FeldW / 2 + 4
            ' Indices 154 to 156 are centred in the dozen fields 1-12, 13-24 and 25-36 of row 3.
            Case 154
                MarkRec.Y = Unten
                MarkRec.X = LeftStart + 2 * FeldW + FeldW / 2 + 4
            Case 155
                MarkRec.Y = Unten
                MarkRec.X = LeftStart + 6 * FeldW + FeldW / 2 + 4
            Case 156
                MarkRec.Y = Unten
                MarkRec.X = LeftStart + 10 * FeldW + FeldW / 2 + 4
            ' Indices 151 to 153 are inside the unlabelled column 13, in rows 2, 1 and 0.
            Case 151
                MarkRec.Y = Oben3
                MarkRec.X = LeftStart + 12 * FeldW + 4 + FeldW
            Case 152
                MarkRec.Y = Oben2
                MarkRec.X = LeftStart + 12 * FeldW + 4 + FeldW
            Case 153
                MarkRec.Y = Oben
                MarkRec.X = LeftStart + 12 * FeldW + 4 + FeldW
            ' Indices above 156 fall here and get a marker at the control's origin.
            Case Else
                MarkRec.X = 0
                MarkRec.Y = 0
        End Select

        ' Shrinks the marker to a square on its smaller side, minus one pixel; e.g. cells of 30 by
        ' 20 give 26 by 16, then 16 by 16, then 15 by 15.
        If MarkRec.Width > MarkRec.Height Then MarkRec.Width = MarkRec.Height
        If MarkRec.Height > MarkRec.Width Then MarkRec.Height = MarkRec.Width
        MarkRec.Width -= 1
        MarkRec.Height -= 1

        Return MarkRec

    End Function
#End Region

#Region "EventHandler"
    ''' <summary>
    ''' Tests indices 0 to AnzahlSetzfelder in order and acts only on the first marker that strictly
    ''' contains the pointer, using the cell size from the last paint. A click on a border or
    ''' outside every marker changes nothing.
    ''' </summary>
    Private Sub TableMarker_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        For I As Integer = 0 To Konstanten.AnzahlSetzfelder
            Dim Rec As Rectangle = GetFeldPos(I)
            If e.X > Rec.X And e.X < Rec.X + Rec.Width Then
                If e.Y > Rec.Y And e.Y < Rec.Y + Rec.Height Then
                    If e.Button = Windows.Forms.MouseButtons.Left Then
                        'Add
                        If iSetzpos.Contains(I) = False Then
                            iSetzpos.Add(I)
                            ' Sorting keeps clicked positions in ascending order, but a list given
                            ' through the setter keeps its own order until the next add.
                            iSetzpos.Sort()
                            RaiseEvent PosChange()
                        End If
                    ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                        ' Remove does nothing when the index is absent, yet PosChange is still
                        ' raised.
                        iSetzpos.Remove(I)
                        RaiseEvent PosChange()
                    End If
                    Me.Invalidate()
                    Return
                End If
            End If
        Next
    End Sub

#End Region

#Region "Properties"
    ''' <summary>
    ''' Keeps the list out of the property grid and out of designer-generated form code.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    <System.ComponentModel.Browsable(False)> _
    Public Property Setpos() As List(Of Konstanten.Positionen)
        Get
            ' Returns the live list itself, so outside changes appear on the next repaint without
            ' raising PosChange.
            Return iSetzpos
        End Get
        Set(ByVal value As List(Of Konstanten.Positionen))
            ' Nothing is ignored; any other list object replaces the stored one.
            If value Is Nothing Then Return
            iSetzpos = value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region "Publicmethodes"
    ''' <summary>
    ''' Empties the positions and repaints without raising PosChange.
    ''' </summary>
    Public Sub TableClear()
        iSetzpos.Clear()
        Me.Invalidate()
    End Sub
#End Region

    ''' <summary>
    ''' Cell sizes must be recomputed before any drawing, the chips go after the text so they sit on
    ''' top, and the cover is drawn last.
    ''' </summary>
    Private Sub TableMarker_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        CalcFeldBreite()
        PaintGitter(e.Graphics)
        PaintZahlen(e.Graphics)
        PaintChips(e.Graphics)


        ' Alpha 190 of 255 keeps the table faintly visible beneath the cover.
        Dim OpaqueLes As New SolidBrush(Color.FromArgb(190, Color.DimGray))
        If showextra = True Then
            e.Graphics.FillRectangle(OpaqueLes, extraFeld)
            e.Graphics.DrawRectangle(Pens.Black, extraFeld)
        End If
        OpaqueLes.Dispose()
    End Sub
End Class
