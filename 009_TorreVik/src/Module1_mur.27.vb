Partial Module Module1_mur

    ''' <summary>
    ''' Clamps both safety factors to -100..100 and keeps fsmax no smaller than fsmin, writing the
    ''' results back through ByRef. Example: fsmin = 150, fsmax = 120 both end at 100. A NaN is left
    ''' unchanged, because every comparison with NaN is False.
    ''' </summary>
    Private Sub RisultatiPerCasoCorreggiFsMinMax(ByRef fsmin As Double, ByRef fsmax As Double)
        ' The four clamps use strict comparisons, so a value of exactly 100 or -100 stays as it
        ' is. They are independent of one another, so their order among themselves changes
        ' nothing. All of them must run before the final fsmax-versus-fsmin test, which relies on
        ' both values already lying in the range. Infinity is caught here like any large number:
        ' Double.PositiveInfinity > 100 is True, so it becomes 100.
        If fsmax > 100 Then fsmax = 100
        If fsmax < -100 Then fsmax = -100
        ' fsmin goes through the same two tests as fsmax. Example: fsmin = -300 and fsmax = -500
        ' both become -100. The final test then finds fsmax equal to fsmin and leaves both alone,
        ' because it acts only on a strict "less than". If fsmin is NaN, that final test is also
        ' False, so fsmax keeps its clamped value.
        If fsmin > 100 Then fsmin = 100
        If fsmin < -100 Then fsmin = -100
        ' This runs after the clamping, so both values are already within ±100. It raises fsmax to
        ' fsmin and never lowers fsmin. Example: fsmin = 50, fsmax = -200 is first clamped to
        ' fsmax = -100, then raised here to 50.
        If fsmax < fsmin Then fsmax = fsmin
    End Sub

    ''' <summary>
    ''' Folds a new check result into a running one. NonSuperata is sticky: once the running value
    ''' is NonSuperata, it stays NonSuperata whatever follows.
    ''' </summary>
    Function CombinaTipoRisultati(vecchio As RisultatoVerificaMuro, nuovo As RisultatoVerificaMuro) As RisultatoVerificaMuro
        ' Only vecchio picks the branch, and nuovo is looked at only when vecchio is Superata.
        ' Traced fold from an unlisted start U: (U, Superata) gives Superata, then (Superata,
        ' Superata) stays Superata, then (Superata, NonSuperata) gives NonSuperata, and every
        ' later call keeps NonSuperata. Swapping the two arguments changes the result only when
        ' both are neither Superata nor NonSuperata, because the second one is then returned.
        Select Case vecchio
            Case RisultatoVerificaMuro.Superata
                ' From Superata, only a NonSuperata result changes the outcome. Any other new
                ' value, including one that is neither of these two, keeps Superata.
                Return If(nuovo = RisultatoVerificaMuro.NonSuperata, RisultatoVerificaMuro.NonSuperata, RisultatoVerificaMuro.Superata)
            ' This branch ignores nuovo. A caller folding many results can therefore stop calling
            ' once it holds NonSuperata, because further calls cannot change the value.
            Case RisultatoVerificaMuro.NonSuperata
                Return RisultatoVerificaMuro.NonSuperata
            ' An old value other than Superata or NonSuperata is replaced by nuovo as it is.
            ' Starting from such a value therefore lets the first combined result through
            ' unchanged.
            Case Else
                Return nuovo
        End Select
    End Function

    ''' <summary>
    ''' The language is chosen by a case-insensitive match on the whole string. "EN" or "Fr" match,
    ''' but "en-US", an empty string or Nothing fall through to the Italian text. Every overload
    ''' below uses the same rule.
    ''' </summary>
    Public Function lin_txt_(ByVal str_it As String, ByVal str_en As String, ByVal str_fr As String, ByVal lc As String) As String
        ' With True, String.Compare ignores case using the current culture, and it returns 0 only
        ' when both strings are equal under that rule.
        If String.Compare(lc, "en", True) = 0 Then
            ' The English test runs first, and the French one runs only when it fails. So at most
            ' two comparisons run, and exactly one of the three text arguments is returned. That
            ' argument comes back as passed, with no trimming or checking, so a Nothing passed as
            ' str_en is returned as Nothing when lc selects English.
            Return str_en
        ElseIf String.Compare(lc, "fr", True) = 0 Then
            Return str_fr
        Else
            ' Any lc that is not a whole-string match selects str_it, including one with
            ' surrounding spaces such as " en". This fallback is the only path taken when the
            ' language setting is missing.
            Return str_it
        End If
    End Function
    ''' <summary>
    ''' Labels for load-case types. A value not listed in the chosen language's branch falls out of
    ''' the Select, and the function returns String.Empty rather than raising.
    ''' </summary>
    Public Function lin_txt_(ByVal v As tipo_cas, ByVal lc As String) As String
        ' Each enum overload repeats the same two String.Compare tests instead of calling the
        ' string overload, so the language rule is written out separately in every function. A
        ' change to how lc is matched has to be made in each overload to keep them consistent.
        If String.Compare(lc, "en", True) = 0 Then
            ' Each branch's Select lists the same twelve members and has no Case Else, so the
            ' three languages cover the same set of values. A member added to tipo_cas gets
            ' String.Empty in all three languages until each branch has a case for it.
            Select Case v
                Case tipo_cas.Tens_Amm
                    Return "ALLOW_STR"
                Case tipo_cas.SLU
                    Return "ULS"
                Case tipo_cas.Caratteristica
                    Return "SLS_CHAR"
                Case tipo_cas.Frequente
                    Return "SLS_FREQ"
                Case tipo_cas.Quasi_Perm
                    Return "SLS_QPER"
                ' SLD and SLV have the same text in English and Italian, while French turns them
                ' into ELD and ELV. These two labels alone therefore do not show whether English
                ' or Italian was chosen.
                Case tipo_cas.SLD
                    Return "SLD"
                Case tipo_cas.SLV
                    Return "SLV"
                Case tipo_cas.Non_Utiliz
                    Return "Not_Used"
                Case tipo_cas.Spo_Sis
                    Return "SEIS_DISPL"
                Case tipo_cas.SLU_GEO
                    Return "ULS_GEO"
                Case tipo_cas.SLU_EQU
                    Return "ULS_EQU"
                ' Unlike most of the codes above it, the label for altro is lower case in every
                ' language. Code that compares these labels must either match case exactly or
                ' ignore it.
                Case tipo_cas.altro
                    Return "other"
            End Select

        ElseIf String.Compare(lc, "fr", True) = 0 Then
            Select Case v
                Case tipo_cas.Tens_Amm
                    Return "TENS_LIM"
                Case tipo_cas.SLU
                    Return "ELU"
                Case tipo_cas.Caratteristica
                    Return "ELS_CARA"
                Case tipo_cas.Frequente
                    Return "ELS_FREQ"
                Case tipo_cas.Quasi_Perm
                    Return "ELS_QPER"
                Case tipo_cas.SLD
                    Return "ELD"
                Case tipo_cas.SLV
                    Return "ELV"
                Case tipo_cas.Non_Utiliz
                    ' This is the only label in the tipo_cas overload with a non-ASCII letter. The
                    ' French text survives only if these labels are written with an encoding that
                    ' carries accented characters.
                    Return "Non_Utilisé"
                Case tipo_cas.Spo_Sis
                    Return "DEPL_SISM"
                Case tipo_cas.SLU_GEO
                    Return "ELU_GEO"
                Case tipo_cas.SLU_EQU
                    Return "ELU_EQU"
                Case tipo_cas.altro
                    Return "autre"
            End Select

        Else
            ' This branch serves Italian and also every lc that is neither "en" nor "fr", so its
            ' labels are the default set.
            Select Case v
                Case tipo_cas.Tens_Amm
                    Return "TENS_AMM"
                Case tipo_cas.SLU
                    Return "SLU"
                Case tipo_cas.Caratteristica
                    ' Caratteristica is labelled RARA here but SLS_CHAR or ELS_CARA in the other
                    ' languages, so the Italian label does not echo the member name. Searching
                    ' printed output for this value means searching for the label text.
                    Return "RARA"
                Case tipo_cas.Frequente
                    Return "FREQUENTE"
                Case tipo_cas.Quasi_Perm
                    Return "QUASI_PERM"
                Case tipo_cas.SLD
                    Return "SLD"
                Case tipo_cas.SLV
                    Return "SLV"
                Case tipo_cas.Non_Utiliz
                    Return "Non_Utiliz"
                Case tipo_cas.Spo_Sis
                    Return "SPO_SIS"
                Case tipo_cas.SLU_GEO
                    Return "SLU_GEO"
                Case tipo_cas.SLU_EQU
                    Return "SLU_EQU"
                Case tipo_cas.altro
                    Return "altro"
            End Select

        End If
        ' Reached only when v matches no case in the branch for the chosen language.
        Return String.Empty
    End Function
    ''' <summary>
    ''' Because of Case Else, this overload never returns an empty string. Every value other than
    ''' coesivo and roccia gets the non-cohesive label in the chosen language.
    ''' </summary>
    Public Function lin_txt_(ByVal v As Tipo_Ter, ByVal lc As String) As String
        ' No Return is needed after the End If. Because of Case Else, every path through the three
        ' Select blocks ends in a Return.
        If String.Compare(lc, "en", True) = 0 Then
            Select Case v
                Case Tipo_Ter.coesivo
                    Return "cohesive"
                Case Tipo_Ter.roccia
                    Return "rock"
                ' Case Else also catches an integer cast to Tipo_Ter that matches no declared
                ' member. Such a value prints as non-cohesive instead of as an empty string.
                Case Else
                    Return "non cohesive"
            End Select

        ElseIf String.Compare(lc, "fr", True) = 0 Then
            Select Case v
                Case Tipo_Ter.coesivo
                    Return "cohérent"
                Case Tipo_Ter.roccia
                    Return "roche"
                Case Else
                    Return "pulvérulent"
            End Select

        Else
            Select Case v
                Case Tipo_Ter.coesivo
                    Return "coesivo"
                Case Tipo_Ter.roccia
                    Return "roccia"
                Case Else
                    ' A member added to Tipo_Ter prints as "non coesivo" in Italian and as the
                    ' matching default in the other languages until it is given its own case.
                    Return "non coesivo"
            End Select
        End If
    End Function
    ''' <summary>
    ''' Case Else gives the bored-pile label to every value other than elica_continua, infisso and
    ''' micropalo, so the result is never empty. English and French share the "c.f.a." label.
    ''' </summary>
    Public Function lin_txt_(ByVal v As Tipo_Palo, ByVal lc As String) As String
        ' Like the Tipo_Ter overload, every branch here ends in Case Else, so there is no
        ' String.Empty fallback after the End If.
        If String.Compare(lc, "en", True) = 0 Then
            Select Case v
                Case Tipo_Palo.elica_continua
                    ' elica_continua returns "c.f.a." in both English and French, so this label
                    ' cannot show which of the two languages was chosen.
                    Return "c.f.a."
                Case Tipo_Palo.infisso
                    Return "driven"
                Case Tipo_Palo.micropalo
                    Return "micropile"
                Case Else
                    ' The default label covers every value that is not one of the three named
                    ' members, including undeclared integers cast to Tipo_Palo.
                    Return "bored"
            End Select

        ElseIf String.Compare(lc, "fr", True) = 0 Then
            Select Case v
                Case Tipo_Palo.elica_continua
                    Return "c.f.a."
                Case Tipo_Palo.infisso
                    Return "battu"
                Case Tipo_Palo.micropalo
                    Return "micropieu"
                Case Else
                    Return "foré"
            End Select

        Else
            Select Case v
                Case Tipo_Palo.elica_continua
                    ' This Italian label writes the member name with a space in place of the
                    ' underscore. The other two Italian labels match their member names exactly.
                    Return "elica continua"
                Case Tipo_Palo.infisso
                    Return "infisso"
                Case Tipo_Palo.micropalo
                    Return "micropalo"
                Case Else
                    Return "trivellato"
            End Select
        End If
    End Function
    ''' <summary>
    ''' Labels for soil types. Any value not among the thirteen listed returns String.Empty, so code
    ''' that prints this label has to allow for an empty string.
    ''' </summary>
    Public Function lin_txt_(ByVal v As MideVan.Geo.BustDoixTipoSuolo, ByVal lc As String) As String
        ' The three branches list the same thirteen members of MideVan.Geo.BustDoixTipoSuolo in
        ' the same order and have no Case Else. That is why the Return String.Empty after the End
        ' If can be reached.
        If String.Compare(lc, "en", True) = 0 Then
            Select Case v
                Case MideVan.Geo.BustDoixTipoSuolo.Ghiaia
                    Return "Gravel"
                Case MideVan.Geo.BustDoixTipoSuolo.GhiaiaSabbiosa
                    Return "Sandy Gravel"
                Case MideVan.Geo.BustDoixTipoSuolo.SabbiaGhiaiosa
                    Return "Gravelly sand"
                Case MideVan.Geo.BustDoixTipoSuolo.SabbiaGrossa
                    Return "Coarse Sand"
                Case MideVan.Geo.BustDoixTipoSuolo.SabbiaMedia
                    Return "Medium Sand"
                Case MideVan.Geo.BustDoixTipoSuolo.SabbiaFine
                    Return "Fine Sand"
                Case MideVan.Geo.BustDoixTipoSuolo.SabbiaLimosa
                    Return "Silty Sand"
                Case MideVan.Geo.BustDoixTipoSuolo.Limo
                    Return "Silt"
                Case MideVan.Geo.BustDoixTipoSuolo.Argilla
                    Return "Clay"
                Case MideVan.Geo.BustDoixTipoSuolo.Marna
                    Return "Marl"
                Case MideVan.Geo.BustDoixTipoSuolo.CalcariMarnosi
                    Return "Marly limestone"
                Case MideVan.Geo.BustDoixTipoSuolo.GessoFratturato
                    Return "Weathered or Fragmented Chalk"
                Case MideVan.Geo.BustDoixTipoSuolo.RoccaFratturata
                    Return "Weathered or Fragmented Rock"
            End Select

        ElseIf String.Compare(lc, "fr", True) = 0 Then
            Select Case v
                Case MideVan.Geo.BustDoixTipoSuolo.Ghiaia
                    Return "Graviers"
                Case MideVan.Geo.BustDoixTipoSuolo.GhiaiaSabbiosa
                    Return "Graviers sableux"
                Case MideVan.Geo.BustDoixTipoSuolo.SabbiaGhiaiosa
                    Return "Sable et graviers"
                Case MideVan.Geo.BustDoixTipoSuolo.SabbiaGrossa
                    Return "Sable grossier"
                Case MideVan.Geo.BustDoixTipoSuolo.SabbiaMedia
                    Return "Sable moyen"
                Case MideVan.Geo.BustDoixTipoSuolo.SabbiaFine
                    Return "Sable fin"
                Case MideVan.Geo.BustDoixTipoSuolo.SabbiaLimosa
                    Return "Sable limoneux"
                Case MideVan.Geo.BustDoixTipoSuolo.Limo
                    Return "Limon"
                Case MideVan.Geo.BustDoixTipoSuolo.Argilla
                    Return "Argile"
                Case MideVan.Geo.BustDoixTipoSuolo.Marna
                    Return "Marne"
                Case MideVan.Geo.BustDoixTipoSuolo.CalcariMarnosi
                    Return "Marne calcaire"
                Case MideVan.Geo.BustDoixTipoSuolo.GessoFratturato
                    Return "Craie altéré et fracturé"
                Case MideVan.Geo.BustDoixTipoSuolo.RoccaFratturata
                    Return "Roche altérée et fracturée"
            End Select

        Else
            Select Case v
                Case MideVan.Geo.BustDoixTipoSuolo.Ghiaia
                    Return "Ghiaia"
                Case MideVan.Geo.BustDoixTipoSuolo.GhiaiaSabbiosa
                    Return "Ghiaia Sabbiosa"
                Case MideVan.Geo.BustDoixTipoSuolo.SabbiaGhiaiosa
                    Return "Sabbia Ghiaiosa"
                Case MideVan.Geo.BustDoixTipoSuolo.SabbiaGrossa
                    Return "Sabbia Grossolana"
                Case MideVan.Geo.BustDoixTipoSuolo.SabbiaMedia
                    Return "Sabbia Media"
                Case MideVan.Geo.BustDoixTipoSuolo.SabbiaFine
                    Return "Sabbia Fina"
                Case MideVan.Geo.BustDoixTipoSuolo.SabbiaLimosa
                    Return "Sabbia Limosa"
                Case MideVan.Geo.BustDoixTipoSuolo.Limo
                    Return "Limo"
                Case MideVan.Geo.BustDoixTipoSuolo.Argilla
                    Return "Argilla"
                Case MideVan.Geo.BustDoixTipoSuolo.Marna
                    Return "Marna"
                Case MideVan.Geo.BustDoixTipoSuolo.CalcariMarnosi
                    ' Unlike the other two-word Italian labels here, this one is a single word
                    ' with no space, written exactly as the member name.
                    Return "CalcariMarnosi"
                Case MideVan.Geo.BustDoixTipoSuolo.GessoFratturato
                    Return "Gesso Alterato e Fratturato"
                Case MideVan.Geo.BustDoixTipoSuolo.RoccaFratturata
                    Return "Roccia Alterata e Fratturata"
            End Select
        End If
        ' Reached from any of the three branches when v is none of the thirteen listed soil
        ' members.
        Return String.Empty
    End Function

    ''' <summary>
    ''' Only IRS and IGU have labels. Any other value returns String.Empty in every language.
    ''' </summary>
    Public Function lin_txt_(ByVal v As MideVan.Geo.BustDoixTipoIniezione, ByVal lc As String) As String
        ' Only two members are handled in each language. Every label starts with the same
        ' three-letter code, and only the text in parentheses changes with lc.
        If String.Compare(lc, "en", True) = 0 Then
            Select Case v
                Case MideVan.Geo.BustDoixTipoIniezione.IRS
                    Return "IRS (several injections)"
                Case MideVan.Geo.BustDoixTipoIniezione.IGU
                    Return "IGU (one injection)"
            End Select

        ElseIf String.Compare(lc, "fr", True) = 0 Then
            Select Case v
                Case MideVan.Geo.BustDoixTipoIniezione.IRS
                    ' The French labels spell out the words behind IRS and IGU, while the English
                    ' and Italian labels describe the number of injections instead.
                    Return "IRS (Injection Répétitive et Sélective)"
                Case MideVan.Geo.BustDoixTipoIniezione.IGU
                    Return "IGU (Injection Global et Unitaire)"
            End Select

        Else
            Select Case v
                Case MideVan.Geo.BustDoixTipoIniezione.IRS
                    Return "IRS (iniezioni ripetute)"
                Case MideVan.Geo.BustDoixTipoIniezione.IGU
                    Return "IGU (iniezione unica)"
            End Select
        End If
        ' Reached when v is neither IRS nor IGU, whatever lc is.
        Return String.Empty
    End Function

    ''' <summary>
    ''' Only Tirante and Micropalo have labels. Any other value returns String.Empty in every
    ''' language.
    ''' </summary>
    Public Function lin_txt_(ByVal v As MideVan.Geo.BustDoixTipoAncoraggio, ByVal lc As String) As String
        ' This overload has the same shape as the injection overload: two named members per
        ' language and no Case Else, so every other value falls through to the empty result.
        If String.Compare(lc, "en", True) = 0 Then
            Select Case v
                Case MideVan.Geo.BustDoixTipoAncoraggio.Tirante
                    Return "Tieback"
                Case MideVan.Geo.BustDoixTipoAncoraggio.Micropalo
                    Return "Micropile"
            End Select

        ElseIf String.Compare(lc, "fr", True) = 0 Then
            Select Case v
                Case MideVan.Geo.BustDoixTipoAncoraggio.Tirante
                    Return "Tirant"
                Case MideVan.Geo.BustDoixTipoAncoraggio.Micropalo
                    Return "Micropieu"
            End Select

        Else
            Select Case v
                Case MideVan.Geo.BustDoixTipoAncoraggio.Tirante
                    Return "Tirante"
                Case MideVan.Geo.BustDoixTipoAncoraggio.Micropalo
                    Return "Micropalo"
            End Select
        End If
        ' Reached for any anchorage value other than Tirante or Micropalo, in every language.
        Return String.Empty
    End Function

    ''' <summary>
    ''' Only Temporary and Permanent have labels, and "Permanent" is the same text in English and
    ''' French. Any other value returns String.Empty.
    ''' </summary>
    Public Function lin_txt_(ByVal v As MideVan.Geo.BustDoixDurata, ByVal lc As String) As String
        ' Again two named members per language and no Case Else, so only the two listed durations
        ' produce text.
        If String.Compare(lc, "en", True) = 0 Then
            Select Case v
                Case MideVan.Geo.BustDoixDurata.Temporary
                    Return "Temporary"
                Case MideVan.Geo.BustDoixDurata.Permanent
                    Return "Permanent"
            End Select

        ElseIf String.Compare(lc, "fr", True) = 0 Then
            Select Case v
                Case MideVan.Geo.BustDoixDurata.Temporary
                    Return "Provisoire"
                Case MideVan.Geo.BustDoixDurata.Permanent
                    Return "Permanent"
            End Select

        Else
            Select Case v
                Case MideVan.Geo.BustDoixDurata.Temporary
                    Return "Provvisorio"
                Case MideVan.Geo.BustDoixDurata.Permanent
                    Return "Permanente"
            End Select
        End If
        ' Reached for any value other than Temporary or Permanent, so a caller printing a duration
        ' label gets an empty field for such a value.
        Return String.Empty
    End Function

    ''' <summary>
    ''' Labels for load categories. Each language branch has its own case list, so a member missing
    ''' from one branch gives String.Empty in that language only. The three lists must be kept in
    ''' step when a member is added.
    ''' </summary>
    Public Function lin_txt_(ByVal v As Tipo_CarT, ByVal lc As String) As String
        ' Each branch lists the same twenty members, from nessuno to variabili_da_traffico_folla,
        ' in the same order. Adding a label means adding a case at the matching position in all
        ' three Select blocks.
        If String.Compare(lc, "en", True) = 0 Then
            Select Case v
                Case Tipo_CarT.nessuno
                    Return "none"
                Case Tipo_CarT.permanente_strutturale
                    Return "permanent (structural)"
                Case Tipo_CarT.permanente_non_strutturale
                    Return "permanent (nonstructural)"
                Case Tipo_CarT.variabile
                    ' The "(psi=1)" part is the same in all three languages, and only the word
                    ' before it is translated.
                    Return "variable (psi=1)"
                Case Tipo_CarT.variabile_Categoria_A
                    Return "variable Category A"
                Case Tipo_CarT.variabile_Categoria_B
                    Return "variable Category B"
                Case Tipo_CarT.variabile_Categoria_C
                    Return "variable Category C"
                Case Tipo_CarT.variabile_Categoria_D
                    Return "variable Category D"
                Case Tipo_CarT.variabile_Categoria_E
                    Return "variable Category E"
                Case Tipo_CarT.variabile_Categoria_F
                    Return "variable Category F"
                Case Tipo_CarT.variabile_Categoria_G
                    Return "variable Category G"
                Case Tipo_CarT.variabile_Categoria_H
                    Return "variable Category H"
                Case Tipo_CarT.variabile_Vento
                    Return "wind loads"
                Case Tipo_CarT.variabile_Neve_min_1000m
                    ' The altitude appears only in the label text. This function reads no altitude
                    ' value and picks the label from v alone.
                    Return "snow loads (<1000 m)"
                Case Tipo_CarT.variabile_Neve_mag_1000m
                    Return "snow loads (>1000 m)"
                Case Tipo_CarT.variabile_Variazioni_Termiche
                    Return "temperature (non-fire)"
                Case Tipo_CarT.eccezionale
                    Return "accidental action"
                Case Tipo_CarT.variabili_da_traffico_tandem
                    Return "traffic load (tandem)"
                Case Tipo_CarT.variabili_da_traffico_distribuiti
                    Return "traffic load (uniformly distributed)"
                Case Tipo_CarT.variabili_da_traffico_folla
                    Return "traffic load (crowd)"
            End Select

        ElseIf String.Compare(lc, "fr", True) = 0 Then
            Select Case v
                Case Tipo_CarT.nessuno
                    ' In French, nessuno is labelled with the English word "none", while the
                    ' Tipo_CarP overload returns "aucun" for its nessuno. The same word therefore
                    ' prints differently in French depending on which enum is passed.
                    Return "none"
                Case Tipo_CarT.permanente_strutturale
                    Return "permanent (structurel)"
                Case Tipo_CarT.permanente_non_strutturale
                    Return "permanent (non structurel)"
                Case Tipo_CarT.variabile
                    Return "variable (psi=1)"
                Case Tipo_CarT.variabile_Categoria_A
                    Return "variable Catégorie A"
                Case Tipo_CarT.variabile_Categoria_B
                    Return "variable Catégorie B"
                Case Tipo_CarT.variabile_Categoria_C
                    Return "variable Catégorie C"
                Case Tipo_CarT.variabile_Categoria_D
                    Return "variable Catégorie D"
                Case Tipo_CarT.variabile_Categoria_E
                    Return "variable Catégorie E"
                Case Tipo_CarT.variabile_Categoria_F
                    Return "variable Catégorie F"
                Case Tipo_CarT.variabile_Categoria_G
                    Return "variable Catégorie G"
                Case Tipo_CarT.variabile_Categoria_H
                    Return "variable Catégorie H"
                Case Tipo_CarT.variabile_Vento
                    ' This French wind label has "vent", while the Tipo_CarP overload has "vents".
                    ' In French the two overloads print different text for the same kind of load.
                    Return "Charges dues au vent"
                Case Tipo_CarT.variabile_Neve_min_1000m
                    Return "neige (<1000 m)"
                Case Tipo_CarT.variabile_Neve_mag_1000m
                    Return "neige (>1000 m)"
                Case Tipo_CarT.variabile_Variazioni_Termiche
                    Return "température (non-fire)"
                Case Tipo_CarT.eccezionale
                    Return "accidentels"
                Case Tipo_CarT.variabili_da_traffico_tandem
                    Return "charge de trafic  (tandem)"
                Case Tipo_CarT.variabili_da_traffico_distribuiti
                    Return "tcharge de trafic (uniformément distribué)"
                Case Tipo_CarT.variabili_da_traffico_folla
                    ' This French crowd label begins with the English "traffic load", while the
                    ' Tipo_CarP overload begins its French crowd label with "charge de trafic".
                    Return "traffic load (foule)"
            End Select

        Else
            Select Case v
                Case Tipo_CarT.nessuno
                    Return "nessuno"
                Case Tipo_CarT.permanente_strutturale
                    ' The Italian labels shorten permanente to "perm.", while the English and
                    ' French labels spell the word out.
                    Return "perm. strutturale"
                Case Tipo_CarT.permanente_non_strutturale
                    Return "perm. non strutturale"
                Case Tipo_CarT.variabile
                    Return "variabile (psi=1)"
                Case Tipo_CarT.variabile_Categoria_A
                    Return "variabile Categoria A"
                Case Tipo_CarT.variabile_Categoria_B
                    Return "variabile Categoria B"
                Case Tipo_CarT.variabile_Categoria_C
                    Return "variabile Categoria C"
                Case Tipo_CarT.variabile_Categoria_D
                    Return "variabile Categoria D"
                Case Tipo_CarT.variabile_Categoria_E
                    Return "variabile Categoria E"
                Case Tipo_CarT.variabile_Categoria_F
                    Return "variabile Categoria F"
                Case Tipo_CarT.variabile_Categoria_G
                    Return "variabile Categoria G"
                Case Tipo_CarT.variabile_Categoria_H
                    Return "variabile Categoria H"
                Case Tipo_CarT.variabile_Vento
                    Return "variabile Vento"
                Case Tipo_CarT.variabile_Neve_min_1000m
                    Return "variabile Neve (<1000 m)"
                Case Tipo_CarT.variabile_Neve_mag_1000m
                    Return "variabile Neve (>1000 m)"
                Case Tipo_CarT.variabile_Variazioni_Termiche
                    Return "variabile Variaz.Termiche"
                Case Tipo_CarT.eccezionale
                    Return "eccezionale"
                Case Tipo_CarT.variabili_da_traffico_tandem
                    Return "variabile da traffico (tandem)"
                Case Tipo_CarT.variabili_da_traffico_distribuiti
                    Return "variabile da traffico (distribuiti)"
                Case Tipo_CarT.variabili_da_traffico_folla
                    Return "variabile da traffico (folla)"
            End Select
        End If
        ' Reached only for a Tipo_CarT value that is not among the twenty listed in the chosen
        ' branch.
        Return String.Empty
    End Function
    ''' <summary>
    ''' Repeats the variable-load labels of the Tipo_CarT overload and adds tutti. A label shared
    ''' with that overload has to be edited in both places to keep the two alike.
    ''' </summary>
    Public Function lin_txt_(ByVal v As Tipo_CarP, ByVal lc As String) As String
        ' Each branch lists eighteen members, starting with tutti. None of them carries the
        ' permanent or accidental labels found in the Tipo_CarT overload, so only these eighteen
        ' values get text.
        If String.Compare(lc, "en", True) = 0 Then
            Select Case v
                Case Tipo_CarP.tutti
                    Return "everyone"
                Case Tipo_CarP.nessuno
                    Return "none"
                Case Tipo_CarP.variabile
                    Return "variable (psi=1)"
                Case Tipo_CarP.variabile_Categoria_A
                    Return "variable Category A"
                Case Tipo_CarP.variabile_Categoria_B
                    Return "variable Category B"
                Case Tipo_CarP.variabile_Categoria_C
                    Return "variable Category C"
                Case Tipo_CarP.variabile_Categoria_D
                    Return "variable Category D"
                Case Tipo_CarP.variabile_Categoria_E
                    Return "variable Category E"
                Case Tipo_CarP.variabile_Categoria_F
                    Return "variable Category F"
                Case Tipo_CarP.variabile_Categoria_G
                    Return "variable Category G"
                Case Tipo_CarP.variabile_Categoria_H
                    Return "variable Category H"
                Case Tipo_CarP.variabile_Vento
                    Return "wind loads"
                Case Tipo_CarP.variabile_Neve_min_1000m
                    Return "snow loads (<1000 m)"
                Case Tipo_CarP.variabile_Neve_mag_1000m
                    Return "snow loads (>1000 m)"
                Case Tipo_CarP.variabile_Variazioni_Termiche
                    Return "temperature (non-fire)"
                Case Tipo_CarP.variabili_da_traffico_tandem
                    Return "traffic load (tandem)"
                Case Tipo_CarP.variabili_da_traffico_distribuiti
                    Return "traffic load (uniformly distributed)"
                Case Tipo_CarP.variabili_da_traffico_folla
                    Return "traffic load (crowd)"
            End Select

        ElseIf String.Compare(lc, "fr", True) = 0 Then
            Select Case v
                Case Tipo_CarP.tutti
                    Return "tous"
                Case Tipo_CarP.nessuno
                    Return "aucun"
                Case Tipo_CarP.variabile
                    Return "variable (psi=1)"
                Case Tipo_CarP.variabile_Categoria_A
                    Return "variable Catégorie A"
                Case Tipo_CarP.variabile_Categoria_B
                    Return "variable Catégorie B"
                Case Tipo_CarP.variabile_Categoria_C
                    Return "variable Catégorie C"
                Case Tipo_CarP.variabile_Categoria_D
                    Return "variable Catégorie D"
                Case Tipo_CarP.variabile_Categoria_E
                    Return "variable Catégorie E"
                Case Tipo_CarP.variabile_Categoria_F
                    Return "variable Catégorie F"
                Case Tipo_CarP.variabile_Categoria_G
                    Return "variable Catégorie G"
                Case Tipo_CarP.variabile_Categoria_H
                    Return "variable Catégorie H"
                Case Tipo_CarP.variabile_Vento
                    Return "Charges dues au vents"
                Case Tipo_CarP.variabile_Neve_min_1000m
                    Return "neige (<1000 m)"
                Case Tipo_CarP.variabile_Neve_mag_1000m
                    Return "neige (>1000 m)"
                Case Tipo_CarP.variabile_Variazioni_Termiche
                    Return "température (non-fire)"
                Case Tipo_CarP.variabili_da_traffico_tandem
                    Return "charge de trafic (tandem)"
                Case Tipo_CarP.variabili_da_traffico_distribuiti
                    Return "charge de trafic (uniformément distribué)"
                Case Tipo_CarP.variabili_da_traffico_folla
                    Return "charge de trafic (foule)"
            End Select

        Else
            ' In English and in this Italian and default branch, the labels shared with the
            ' Tipo_CarT overload match it word for word. Only the French branch has wording that
            ' differs between the two overloads.
            Select Case v
                Case Tipo_CarP.tutti
                    Return "tutti"
                Case Tipo_CarP.nessuno
                    Return "nessuno"
                Case Tipo_CarP.variabile
                    Return "variabile (psi=1)"
                Case Tipo_CarP.variabile_Categoria_A
                    Return "variabile Categoria A"
                Case Tipo_CarP.variabile_Categoria_B
                    Return "variabile Categoria B"
                Case Tipo_CarP.variabile_Categoria_C
                    Return "variabile Categoria C"
                Case Tipo_CarP.variabile_Categoria_D
                    Return "variabile Categoria D"
                Case Tipo_CarP.variabile_Categoria_E
                    Return "variabile Categoria E"
                Case Tipo_CarP.variabile_Categoria_F
                    Return "variabile Categoria F"
                Case Tipo_CarP.variabile_Categoria_G
                    Return "variabile Categoria G"
                Case Tipo_CarP.variabile_Categoria_H
                    Return "variabile Categoria H"
                Case Tipo_CarP.variabile_Vento
                    Return "variabile Vento"
                Case Tipo_CarP.variabile_Neve_min_1000m
                    Return "variabile Neve (<1000 m)"
                Case Tipo_CarP.variabile_Neve_mag_1000m
                    Return "variabile Neve (>1000 m)"
                Case Tipo_CarP.variabile_Variazioni_Termiche
                    Return "variabile Variaz.Termiche"
                Case Tipo_CarP.variabili_da_traffico_tandem
                    Return "variabile da traffico (tandem)"
                Case Tipo_CarP.variabili_da_traffico_distribuiti
                    Return "variabile da traffico (distribuiti)"
                Case Tipo_CarP.variabili_da_traffico_folla
                    Return "variabile da traffico (folla)"
            End Select
        End If
        ' Reached for a Tipo_CarP value that none of the eighteen cases in the chosen branch
        ' lists.
        Return String.Empty
    End Function
    ''' <summary>
    ''' Each grade name is followed by the exposure classes it covers, and the set of classes
    ''' depends on NOR_nor. Only ordinario, aggressivo and molto_aggressivo have labels.
    ''' </summary>
    Public Function lin_txt_(ByVal v As Cond_Amb, ByVal lc As String) As String
        ' The text depends on the module-wide NOR_nor as well as on v and lc. The same call can
        ' return different labels once NOR_nor is set to another value elsewhere in the program.
        If NOR_nor = NormativaUsata.EC Then
            ' NOR_nor is tested before the language, which gives six label sets, three per NOR_nor
            ' branch. Each set lists the same three members and has no Case Else.
            If String.Compare(lc, "en", True) = 0 Then
                Select Case v
                    Case Cond_Amb.ordinario
                        ' Under EC, the English, French and Italian labels name the same exposure
                        ' classes, so all three languages agree on the class lists in this branch.
                        Return "moderate (X0, XC1)"
                    Case Cond_Amb.aggressivo
                        Return "moderate to severe (XC2, XC3, XC4)"
                    Case Cond_Amb.molto_aggressivo
                        Return "severe (XD1, XD2, XS1, XS2, XS3)"
                End Select

            ElseIf String.Compare(lc, "fr", True) = 0 Then
                Select Case v
                    Case Cond_Amb.ordinario
                        Return "faible aggressivité (X0, XC1)"
                    Case Cond_Amb.aggressivo
                        Return "aggressivité modérée (XC2, XC3, XC4)"
                    Case Cond_Amb.molto_aggressivo
                        Return "forte aggressivité (XD1, XD2, XS1, XS2, XS3)"
                End Select

            Else
                ' This set serves Italian and any unrecognised lc while NOR_nor is EC. Example: lc
                ' "de" with NOR_nor EC gives "aggressivo (XC2, XC3, XC4)" for aggressivo.
                Select Case v
                    Case Cond_Amb.ordinario
                        Return "ordinario (X0, XC1)"
                    Case Cond_Amb.aggressivo
                        Return "aggressivo (XC2, XC3, XC4)"
                    Case Cond_Amb.molto_aggressivo
                        Return "molto aggressivo (XD1, XD2, XS1, XS2, XS3)"
                End Select

            End If
        Else
            ' In this branch the English and Italian labels list different exposure classes from
            ' the EC branch, while the French labels are the same in both branches. A change to a
            ' class list has to be made per language and per branch.
            If String.Compare(lc, "en", True) = 0 Then
                ' In this branch, ordinario also takes in XC2 and XC3, which belong to aggressivo
                ' under EC. The lists also add XA and XF classes that no EC-branch label contains.
                ' Example: with NOR_nor not EC and lc "en", aggressivo returns the seven-class
                ' list that starts with XC4.
                Select Case v
                    Case Cond_Amb.ordinario
                        Return "moderate (X0, XC1, XC2, XC3)"
                    Case Cond_Amb.aggressivo
                        Return "moderate to severe (XC4, XD1, XS1, XA1, XA2, XF2, XF3)"
                    Case Cond_Amb.molto_aggressivo
                        Return "severe (XD2, XD3, XS2, XS3, XA3, XF4)"
                End Select

            ElseIf String.Compare(lc, "fr", True) = 0 Then
                Select Case v
                    Case Cond_Amb.ordinario
                        Return "faible aggressivité (X0, XC1)"
                    Case Cond_Amb.aggressivo
                        Return "aggressivité modérée (XC2, XC3, XC4)"
                    Case Cond_Amb.molto_aggressivo
                        Return "forte aggressivité (XD1, XD2, XS1, XS2, XS3)"
                End Select

            Else
                ' This set serves Italian and any unrecognised lc when NOR_nor is not EC, and it
                ' lists the same classes as the English labels of this branch. Example: lc "de"
                ' gets "molto aggressivo (XD2, XD3, XS2, XS3, XA3, XF4)" for molto_aggressivo.
                Select Case v
                    Case Cond_Amb.ordinario
                        Return "ordinario (X0, XC1, XC2, XC3)"
                    Case Cond_Amb.aggressivo
                        Return "aggressivo (XC4, XD1, XS1, XA1, XA2, XF2, XF3)"
                    Case Cond_Amb.molto_aggressivo
                        Return "molto aggressivo (XD2, XD3, XS2, XS3, XA3, XF4)"
                End Select

            End If
        End If

        ' Reached when v is none of ordinario, aggressivo or molto_aggressivo, whichever NOR_nor
        ' branch was taken.
        Return String.Empty
    End Function


End Module
