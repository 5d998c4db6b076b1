''' <summary>
''' Copies one stress record of the shared NA1_02_Module1.NA1_32_sol array onto another slot, field
''' by field. Each count (nronod_3d, Numero) is copied before the loop that reads it, so each loop
''' copies exactly as many entries as the source holds. Destination entries beyond those counts keep
''' their old values.
''' </summary>
Public Module NA1_02_sollecitazioni
    ''' <summary>
    ''' origine and destinazione are indexes into NA1_32_sol. Values are only assigned, so the
    ''' source record is left as it was, and passing the same index twice changes nothing.
    ''' </summary>
    Public Sub NA1_50_sol_database_copia(ByVal origine As Integer, ByVal destinazione As Integer)
        NA1_02_Module1.NA1_32_sol(destinazione).sbalzo_3d = NA1_02_Module1.NA1_32_sol(origine).sbalzo_3d
        NA1_02_Module1.NA1_32_sol(destinazione).raccor_3d = NA1_02_Module1.NA1_32_sol(origine).raccor_3d
        NA1_02_Module1.NA1_32_sol(destinazione).nronod_3d = NA1_02_Module1.NA1_32_sol(origine).nronod_3d

        Dim J As Integer
        For J = 0 To NA1_02_Module1.NA1_32_sol(destinazione).nronod_3d - 1
            NA1_02_Module1.NA1_32_sol(destinazione).nomnod_3d(J) = NA1_02_Module1.NA1_32_sol(origine).nomnod_3d(J)
            NA1_02_Module1.NA1_32_sol(destinazione).nomarc_3d(J) = NA1_02_Module1.NA1_32_sol(origine).nomarc_3d(J)
            NA1_02_Module1.NA1_32_sol(destinazione).nomsba_3d(J) = NA1_02_Module1.NA1_32_sol(origine).nomsba_3d(J)
            NA1_02_Module1.NA1_32_sol(destinazione).nomrac_3d(J) = NA1_02_Module1.NA1_32_sol(origine).nomrac_3d(J)
            NA1_02_Module1.NA1_32_sol(destinazione).nomtrvSX_3d(J) = NA1_02_Module1.NA1_32_sol(origine).nomtrvSX_3d(J)
            NA1_02_Module1.NA1_32_sol(destinazione).nomtrvDX_3d(J) = NA1_02_Module1.NA1_32_sol(origine).nomtrvDX_3d(J)
        Next

        ' The active-case flags are copied up to the global case count NA1_32_casi3d.nrocas_cas,
        ' not a per-record count, so every copy covers the same number of flags.
        For J = 0 To NA1_02_Module1.NA1_32_casi3d.nrocas_cas - 1
            NA1_02_Module1.NA1_32_sol(destinazione).cas_attivo_3d(J) = NA1_02_Module1.NA1_32_sol(origine).cas_attivo_3d(J)
        Next

        NA1_02_Module1.NA1_32_sol(destinazione).locale = NA1_02_Module1.NA1_32_sol(origine).locale

        NA1_02_Module1.NA1_32_sol(destinazione).Numero = NA1_02_Module1.NA1_32_sol(origine).Numero
        ' Numero is the number of filled load combinations. With Numero = 3, slots 0, 1 and 2 of
        ' each of the seven parallel arrays are copied.
        For J = 0 To NA1_02_Module1.NA1_32_sol(destinazione).Numero - 1
            NA1_02_Module1.NA1_32_sol(destinazione).Nr(J) = NA1_02_Module1.NA1_32_sol(origine).Nr(J)
            NA1_02_Module1.NA1_32_sol(destinazione).Ty(J) = NA1_02_Module1.NA1_32_sol(origine).Ty(J)
            NA1_02_Module1.NA1_32_sol(destinazione).Tz(J) = NA1_02_Module1.NA1_32_sol(origine).Tz(J)
            NA1_02_Module1.NA1_32_sol(destinazione).MomT(J) = NA1_02_Module1.NA1_32_sol(origine).MomT(J)
            NA1_02_Module1.NA1_32_sol(destinazione).MomY(J) = NA1_02_Module1.NA1_32_sol(origine).MomY(J)
            NA1_02_Module1.NA1_32_sol(destinazione).MomZ(J) = NA1_02_Module1.NA1_32_sol(origine).MomZ(J)
            NA1_02_Module1.NA1_32_sol(destinazione).descr(J) = NA1_02_Module1.NA1_32_sol(origine).descr(J)
        Next

    End Sub
End Module
