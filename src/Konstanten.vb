Option Explicit On

Public Class Konstanten
    ''' <summary>
    ''' Die höchste Setzposition. Positionen zählt 0 bis AnzahlSetzfelder.
    ''' </summary>
    Public Const AnzahlSetzfelder As Integer = 156

    ''' <summary>
    ''' Die Setzpositionen in der Reihenfolge, in der Tisch.GetFeldPos ihre Marker setzt.
    ''' </summary>
    Public Enum Positionen
        ' 0 bis 36: Plein, die Zahl selbst.
        Plein0
        Plein1
        Plein2
        Plein3
        Plein4
        Plein5
        Plein6
        Plein7
        Plein8
        Plein9
        Plein10
        Plein11
        Plein12
        Plein13
        Plein14
        Plein15
        Plein16
        Plein17
        Plein18
        Plein19
        Plein20
        Plein21
        Plein22
        Plein23
        Plein24
        Plein25
        Plein26
        Plein27
        Plein28
        Plein29
        Plein30
        Plein31
        Plein32
        Plein33
        Plein34
        Plein35
        Plein36
        ' 37, 38: Trio an der Zero.
        Trio012
        Trio023
        ' 39 bis 50: Transversale pleine, drei Zahlen einer Spalte.
        TP1_3
        TP4_6
        TP7_9
        TP10_12
        TP13_15
        TP16_18
        TP19_21
        TP22_24
        TP25_27
        TP28_30
        TP31_33
        TP34_36
        ' 51 bis 61: Transversale simple, sechs Zahlen zweier Spalten.
        TS1_6
        TS4_9
        TS7_12
        TS10_15
        TS13_18
        TS16_21
        TS19_24
        TS22_27
        TS25_30
        TS28_33
        TS31_36
        ' 62: die ersten vier, 0 bis 3.
        Ca0_3
        ' 63 bis 84: Carré, benannt nach der kleinsten und der größten Zahl.
        Ca1_5
        Ca2_6
        Ca4_8
        Ca5_9
        Ca7_11
        Ca8_12
        Ca10_14
        Ca11_15
        Ca13_17
        Ca14_18
        Ca16_20
        Ca17_21
        Ca19_23
        Ca20_24
        Ca22_26
        Ca23_27
        Ca25_29
        Ca26_30
        Ca28_32
        Ca29_33
        Ca31_35
        Ca32_36
        ' 85 bis 87: Cheval an der Zero.
        Ch0_1
        Ch0_2
        Ch0_3
        ' 88 bis 144: Cheval zweier Nachbarzahlen.
        Ch1_2
        Ch2_3
        Ch1_4
        Ch2_5
        Ch3_6
        Ch4_5
        Ch5_6
        Ch4_7
        Ch5_8
        Ch6_9
        Ch7_8
        Ch8_9
        Ch7_10
        Ch8_11
        Ch9_12
        Ch10_11
        Ch11_12
        Ch10_13
        Ch11_14
        Ch12_15
        Ch13_14
        Ch14_15
        Ch13_16
        Ch14_17
        Ch15_18
        Ch16_17
        Ch17_18
        Ch16_19
        Ch17_20
        Ch18_21
        Ch19_20
        Ch20_21
        Ch19_22
        Ch20_23
        Ch21_24
        Ch22_23
        Ch23_24
        Ch22_25
        Ch23_26
        Ch24_27
        Ch25_26
        Ch26_27
        Ch25_28
        Ch26_29
        Ch27_30
        Ch28_29
        Ch29_30
        Ch28_31
        Ch29_32
        Ch30_33
        Ch31_32
        Ch32_33
        Ch31_34
        Ch32_35
        Ch33_36
        Ch34_35
        Ch35_36
        ' 145 bis 150: einfache Chancen.
        Passe
        Manque
        Pair
        Impair
        Rouge
        Noir
        ' 151 bis 153: Kolonnen.
        Kol1_34
        Kol2_35
        Kol3_36
        ' 154 bis 156: Dutzende.
        Dz1_12
        Dz13_24
        Dz25_36
    End Enum

    Public Enum RouletteModi
        Franzoesisch
    End Enum

    Public Enum RouletteAuszahlung
        Partage
    End Enum
End Class
