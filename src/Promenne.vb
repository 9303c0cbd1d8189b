Module Promenne
    ' Data of one calculation, filled by Spusteni.Main and printed by Tisk_vysledku.Vytvor_Zpravu.
    Public Nazev_Projektu As String
    ' True: the parallel-resistance report (N, Rx, R_D, Rc); False: the earth-electrode report (N_z_Z, Zemnice, Rc_z).
    Public Tisk_zkracene As Boolean
    Public N As Integer
    Public Rx() As Double
    Public R_D() As Integer
    Public Rc As Double
    Public N_z_Z As Integer
    Public Zemnice() As Zemnic
    Public Rc_z As Double

    Structure Zemnic
        Dim Druh, Typ As Integer
        Dim Rz_, Ro_, Rozmer_1, Rozmer_2, Rozmer_3, Rozmer_4, Rozmer_5, Rozmer_6 As Double
    End Structure

    ' Name of the electrode kind Druh 1 to 8; any other Druh gives no name.
    Function Typ_zemnice(ByVal Druh As Integer) As String
        Return Choose(Druh, "tyčový", "páskový", "drátový", "kruhový z pásku", "kruhový z drátu", "páskový", "drátový", "základový")
    End Function
End Module
