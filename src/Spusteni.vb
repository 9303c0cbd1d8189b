Module Spusteni
    ' Reads the input file named by the first argument and writes the report.
    ' First record: <project name>, True|False. Then a line per electrode:
    ' True: Rx, Druh; False: Druh, Rz_, Ro_, Rozmer_1, ..., Rozmer_6, Typ.
    Sub Main(ByVal Args() As String)
        Dim Suma As Double
        FileOpen(2, Args(0), OpenMode.Input)
        Input(2, Nazev_Projektu)
        Input(2, Tisk_zkracene)
        N = 0
        N_z_Z = 0
        Do Until EOF(2)
            If Tisk_zkracene Then
                ReDim Preserve Rx(N), R_D(N)
                Input(2, Rx(N))
                Input(2, R_D(N))
                Suma = Suma + 1 / Rx(N)
                N = N + 1
            Else
                ReDim Preserve Zemnice(N_z_Z)
                With Zemnice(N_z_Z)
                    Input(2, .Druh)
                    Input(2, .Rz_)
                    Input(2, .Ro_)
                    Input(2, .Rozmer_1)
                    Input(2, .Rozmer_2)
                    Input(2, .Rozmer_3)
                    Input(2, .Rozmer_4)
                    Input(2, .Rozmer_5)
                    Input(2, .Rozmer_6)
                    Input(2, .Typ)
                    Suma = Suma + 1 / .Rz_
                End With
                N_z_Z = N_z_Z + 1
            End If
        Loop
        FileClose(2)
        ' The electrodes are joined in parallel: 1/R = 1/R1 + 1/R2 + ...
        If Tisk_zkracene Then Rc = 1 / Suma Else Rc_z = 1 / Suma
        Vytvor_Zpravu()
    End Sub
End Module
