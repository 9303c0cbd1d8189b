''' <summary>
''' Writes a text report of earth electrode resistances into a file named after the project, inside
''' a Projekty folder under the current working directory. The one subroutine reads module-level
''' values such as Nazev_Projektu, Tisk_zkracene, N, Rx, R_D, Rc, N_z_Z, Zemnice and Rc_z, and
''' Tisk_zkracene chooses between two layouts. File number 1 is opened, written and closed while the
''' working directory points at the project folder. The original directory is restored at the end.
''' </summary>
Module Tisk_vysledku
    ''' <summary>
    ''' AktPath keeps the starting working directory so that the ChDir at the end can return to it.
    ''' </summary>
    Dim AktPath, PathData, PathProjekt, Naz_Sb As String
    Dim Druh As Object
    Sub Vytvor_Zpravu()
        Dim i, n_z As Integer

        AktPath = IO.Directory.GetCurrentDirectory()
        PathData = AktPath & "\Projekty"
        PathProjekt = PathData & "\" & Nazev_Projektu
        ' CreateDirectory does nothing if the folder already exists, so running the same project
        ' again reuses the folder.
        IO.Directory.CreateDirectory(PathProjekt)
        ' The relative file name opened below resolves inside the project folder only because of
        ' this ChDir.
        ChDir(PathProjekt)
        Naz_Sb = Nazev_Projektu & ".doc"
        ' Generate output: 
        FileOpen(1, Naz_Sb, OpenMode.Output, OpenAccess.Write, , 500)
        PrintLine(1, "Název projektu: ", Nazev_Projektu)
        Dim Typ_Vypoctu As String
        ' When Tisk_zkracene is true, the short layout lists only resistances from Rx and types
        ' from R_D. When false, each Zemnice entry is written with its resistivity and dimensions.
        If Tisk_zkracene Then
            Typ_Vypoctu = "Výpočet paralelních odporů"
        Else
            Typ_Vypoctu = "Výpočet zemních odporů"
        End If
        PrintLine(1, Typ_Vypoctu)
        If Tisk_zkracene Then
            ' With N of zero, only the name and heading lines are written, and no total is
            ' written.
            If N > 0 Then
                For i = 0 To N - 1
                    ' Str puts a leading space before non-negative numbers, so Str(0 + 1) yields "
                    ' 1" and the label reads "zemnič č. 1".
                    Print(1, "zemnič č." & Str(i + 1))
                    Print(1, "  " & Str(Rx(i)) & " Ω  ")
                    PrintLine(1, Typ_zemnice(R_D(i)))
                Next i
                PrintLine(1, " Celkový odpor uzemnění R = " & Str(Rc) & " Ω  ")
            End If

        Else
            If N_z_Z > 0 Then
                For n_z = 0 To N_z_Z - 1
                    Print(1, "zemnič č." & Str(n_z + 1))
                    Print(1, "  " & Str(Zemnice(n_z).Rz_) & " Ω  ")
                    Print(1, Typ_zemnice(Zemnice(n_z).Druh))
                    PrintLine(1, " rezistivita v úrovni zemniče:" & Str(Zemnice(n_z).Ro_) & " Ωm")
                    Print(1, "rozměry zemniče:")
                    ' For codes 2 to 5, Rozmer_2 is printed in mm. For codes 6 and 7, it is
                    ' printed in m. A Druh not listed here leaves "rozměry zemniče:" without a
                    ' line end, so the next electrode continues on the same line.
                    Select Case Zemnice(n_z).Druh
                        Case 1
                            PrintLine(1, "hloubka =" & Str(Zemnice(n_z).Rozmer_1) & "m, průměr =" & Str(Zemnice(n_z).Rozmer_2) & "m")
                        Case 2 ' pásku
                            PrintLine(1, "délka =" & Str(Zemnice(n_z).Rozmer_1) & "m, šířka pásku =" & Str(Zemnice(n_z).Rozmer_2) & "mm, hloubka uložení =" & Str(Zemnice(n_z).Rozmer_3) & "m")
                        Case 3 ' drátu
                            PrintLine(1, "délka =" & Str(Zemnice(n_z).Rozmer_1) & "m, průměr drátu =" & Str(Zemnice(n_z).Rozmer_2) & "mm, hloubka uložení =" & Str(Zemnice(n_z).Rozmer_3) & "m")
                        Case 4 ' pásku kruhu
                            PrintLine(1, "průměr kruhu =" & Str(Zemnice(n_z).Rozmer_1) & "m, šířka pásku =" & Str(Zemnice(n_z).Rozmer_2) & "mm, hloubka uložení =" & Str(Zemnice(n_z).Rozmer_3) & "m")
                        Case 5 ' drátu kruhu
                            PrintLine(1, "průměr kruhu =" & Str(Zemnice(n_z).Rozmer_1) & "m, průměr drátu =" & Str(Zemnice(n_z).Rozmer_2) & "mm, hloubka uložení =" & Str(Zemnice(n_z).Rozmer_3) & "m")
                        Case 6
                            PrintLine(1, "délka =" & Str(Zemnice(n_z).Rozmer_1) & "m, šířka pásku =" & Str(Zemnice(n_z).Rozmer_2) & "m, hloubka uložení =" & Str(Zemnice(n_z).Rozmer_3) & "m")

                        Case 7
                            PrintLine(1, "délka =" & Str(Zemnice(n_z).Rozmer_1) & "m, průměr drátu =" & Str(Zemnice(n_z).Rozmer_2) & "m, hloubka uložení =" & Str(Zemnice(n_z).Rozmer_3) & "m")
                        Case 8
                            Print(1, "plocha =")
                            Print(1, Str(Zemnice(n_z).Rozmer_1))
                            Print(1, " m2, celková délka zemnících vodičů =")
                            Print(1, Str(Zemnice(n_z).Rozmer_2))
                            Print(1, ", typ půdorysu")
                            ' A Typ outside 0 to 6 adds no shape word, and the line goes straight
                            ' on to the maximum dimensions.
                            Select Case Zemnice(n_z).Typ
                                Case 0
                                    Print(1, " neurčen")
                                Case 1
                                    Print(1, " čtyřúhelník")
                                Case 2
                                    Print(1, " tvar H")
                                Case 3
                                    Print(1, " tvar L")
                                Case 4
                                    Print(1, " tvar U")
                                Case 5
                                    Print(1, " tvar T")
                                Case 6
                                    Print(1, " kříž")
                            End Select
                            PrintLine(1, ", maximální rozměry:" & Str(Zemnice(n_z).Rozmer_3) & " x " & Str(Zemnice(n_z).Rozmer_4) & " m")
                            PrintLine(1, "rozteče výstuže: ve směru X =" & Str(Zemnice(n_z).Rozmer_5) & " m, ve směru Y =" & Str(Zemnice(n_z).Rozmer_6) & " m")

                    End Select
                Next n_z
                PrintLine(1, "Celkový odpor uzemnění R = " & Str(Rc_z) & " Ω  ")
            End If
        End If
        ' The file is closed before the directory is restored, so the report handle is released
        ' while the project folder is still current.
        FileClose(1)
        ChDir(AktPath)
    End Sub

End Module
