' Vytvor_Zpravu changes the current folder, so all the tests stay in this one class and run one after another.
Public Class Testy_zpravy
    ' Writes the input into a new folder, runs the program on it there and returns the report's lines.
    Private Function Zprava(ByVal Nazev As String, ByVal Vstup As String) As String()
        Dim Slozka = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        IO.Directory.SetCurrentDirectory(Slozka)
        IO.File.WriteAllText("vstup.txt", Vstup)
        Spusteni.Main({"vstup.txt"})
        Return IO.File.ReadAllLines(IO.Path.Combine(Slozka, "Projekty", Nazev, Nazev & ".doc"))
    End Function

    <Fact>
    Sub Paralelni_odpory_s_nazvy_zemnicu_a_celkovym_odporem()
        Assert.Equal({"Název projektu:             Dům", "Výpočet paralelních odporů",
                      "zemnič č. 1   10 Ω  tyčový", "zemnič č. 2   40 Ω  páskový",
                      " Celkový odpor uzemnění R =  8 Ω  "},
                     Zprava("Dům", "Dům, True" & vbCrLf & "10, 1" & vbCrLf & "40, 2" & vbCrLf))
    End Sub

    <Fact>
    Sub Bez_zemnicu_jen_nazev_a_nadpis()
        Assert.Equal({"Název projektu:             Prazdny", "Výpočet paralelních odporů"},
                     Zprava("Prazdny", "Prazdny, True" & vbCrLf))
    End Sub

    ' The third electrode's Druh 9 is no kind: it gets no name and no dimensions, so the total follows on its line.
    <Fact>
    Sub Zemni_odpory_s_rozmery_podle_druhu()
        Assert.Equal({"Název projektu:             Zahrada", "Výpočet zemních odporů",
                      "zemnič č. 1   20 Ω  páskový rezistivita v úrovni zemniče: 100 Ωm",
                      "rozměry zemniče:délka = 10m, šířka pásku = 30mm, hloubka uložení = .8m",
                      "zemnič č. 2   5 Ω  základový rezistivita v úrovni zemniče: 200 Ωm",
                      "rozměry zemniče:plocha = 120 m2, celková délka zemnících vodičů = 80, typ půdorysu kříž, maximální rozměry: 20 x  6 m",
                      "rozteče výstuže: ve směru X = .5 m, ve směru Y = .25 m",
                      "zemnič č. 3   4 Ω   rezistivita v úrovni zemniče: 50 Ωm",
                      "rozměry zemniče:Celkový odpor uzemnění R =  2 Ω  "},
                     Zprava("Zahrada", "Zahrada, False" & vbCrLf &
                            "2, 20, 100, 10, 30, 0.8, 0, 0, 0, 0" & vbCrLf &
                            "8, 5, 200, 120, 80, 20, 6, 0.5, 0.25, 6" & vbCrLf &
                            "9, 4, 50, 0, 0, 0, 0, 0, 0, 0" & vbCrLf))
    End Sub
End Class
