Option Strict On
Option Explicit On

Imports p_calsez.VarBan
Imports p_calsez.matrBan
Imports p_calsez.v3d
Namespace pfd_classePrincipale
Partial Public Class PfdEc2
    '
    '1)  Data: 22-07-2011
    '2)  Versione: 22-07-2011
    '3)  Ultima modifica:  
    '4)  Descrizione della classe:
    '    -------------------------
    '
    '    EC2 
    '    Definizione della sezione in calcestruzzo e delle armature
    '
    '    EC2_calcolodeformazioni
    '        Calcola, risolvendo un sistema non lineare, le deformazioni nella sezione affinché sia in equilibrio
    '        con le azioni di calcolo fornite. Il calcolo avviene con il metodo di Newton-Raphson.
    '
    '    EC2_calcoloreazioni
    '        Calcola le reazioni relative alle deformazioni fornite.
    '
    '
    '   A)  EC2001%=50         ! numero massimo di vertici delle sezioni cls
    '   B)  EC2002%=100        ! numero massimo di vertici delle sezioni cls 
    '                          ! (dimensione dei vettori ausiliari, posto uguale a 2*A)
    '   C)  EC2003%=100        ! numero massimo di ferri 
    '   D)  EC2004%=2          ! numero massimo di contorni della sezione cls
    '   E)  EC2005%=4          ! numero massimo di materiali
    '   F)  EC2006%=10         ! numero massimo di punti con cui viene definito il materiale
    '
    '   E1) msgerr_ec2     %: (msg=1 --> visualizza messaggi di errore o di avviso)
    '   E2) errore_ec2     %: = 99 -->Errore generico non identificato
    '                         = 4 --> Area CLS = 0
    '                         = 3 --> Errore! Sistema divergente!
    '                         = 2 --> Errore! Jacobiana singolare!
    '                         = 1 --> Errore! Non convergente!
    '                         = 0 --> Tutto OK (default)
    '
    ' G) opzion_ec2 $      : ="N" --> normalizza il segno dei momenti per avere 
    '                                 l'asse neutro coerente con il segno di N
    '                                 (z positivo verso il basso)
    '                        =""  --> il segno dei momenti e dell'asse neutro in 
    '                                 funzione di N non viene normalizzato.
    '
    '   H) nrocon_ec2%       : numero di contorni della sezione
    '   I) nrover_ec2%(nrocon_ec2%)   : numero di vertici dei singoli contorni della sez
    '   L) punmaa_ec2%(nrocon_ec2%)   : puntatore al materiale del contorno (dim nrocon_ec2%)
    '   M) defima_ec2#(nrocon_ec2%,3) : costanti dell'andamento lineare delle deforma  
    '                                   imposte per il contorno cls (dim nrocon_ec2%,3)
    '   N) defela_ec2#(nrocon_ec2%,3) : costanti dell'andamento lineare delle deformazioni
    '                                   elastiche per il contorno cls (dim nrocon_ec2%,3)
    '   O) zsez_ec2#(nrocon_ec2%,nrover_ec2%(nrocon_ec2%))
    '                        : coordinata z dei vertici della sez (dim nrocon_ec2%, nrover_ec2%)
    '   P) ysez_ec2#(nrocon_ec2%,nrover_ec2%(nrocon_ec2%))
    '                        : coordinata y dei vertici della sez (dim nrocon_ec2%,nrover_ec2%)
    '
    '   Q) nrofer_ec2%       : numero di ferri sezione cls
    '   R) zfer_ec2#(nrofer_ec2%)  : coordinata z dei ferri
    '   S) yfer_ec2#(nrofer_ec2%)  : coordinata y dei ferri
    '   T) afer_ec2#(nrofer_ec2%)  : area dei ferri
    '   U) punmaf_ec2%(nrofer_ec2%): puntatore al materiale del ferro (nrofer_ec2%)
    '   V) puncof_ec2%(nrofer_ec2%): puntatore al contorno al centro foro (se il ferro rappresenta il
    '                              : foro, altrimenti =-1) (dim nrofer_ec2%)
    '   W) defimf_ec2#(nrofer_ec2%): deformazione imposta dei ferri (dim nrofer_ec2%)
    '
    '   V1) nrofor_ec2%      : numero di fori sezione cls
    '   V2) zfor_ec2#(nrofor_ec2%)  : coordinata z dei fori
    '   V3) yfor_ec2#(nrofor_ec2%)  : coordinata y dei fori
    '   V4) afor_ec2#(nrofor_ec2%)  : area dei fori
    '   V5) puncfr_ec2%(nrofor_ec2%): puntatore al contorno del foro (se il ferro rappresenta il
    '                              : contorno del foro, altrimenti =-1) (dim nrofor_ec2%)
    '
    '   X) npnt_ec2%         : (=1 --> N in zsn_ec2#, ysn_ec2#; 
    '                         =0 --> baricentro del cls reagente; 
    '                         =3 --> origine assi utente)
    '   Y) zsn_ec2#          : lo z del punto di applicazione di N (=gestito da utente)
    '   Z) ysn_ec2#          : lo y del punto di applicazione di N (=gestito da utente)
    '
    '  A1) arcls_ec2#        : area riduttore parzializzato
    '  B1) zbcls_ec2#        : baricentro zeta del computo del cls reagente 
    '  C1) ybcls_ec2#        : baricentro ipsilon del computo del cls reagente
    ' A11) msgerr_ec2%       : messaggi di errore
    '                          = 1 --> si mostra il messaggio di errore
    '                          = 0 --> nessuna comunicazione di errore
    '
    ' A13) solage_ec2#(3)    : Sollecitazioni agenti (Mz=solage_ec2#(1), My=solage_ec2#(2),
    '                                                 N=solage_ec2#(3))
    ' A14) tolsol_ec2#(3)    : Tolleranze da raggiungere per considerare convergente il metodo
    '                          Newton può divergere se sono troppo basse
    ' A16) epsmat_ec2#(nromat_ec2%,nropun%)
    '                        : Valori delle epsilon (dim nromat_ec2%,nropun%)
    ' A17) desmat_ec2$(nromat_ec2%) : Descrizione del materiale
    ' B20) minmat_ec2#(nromat_ec2%) : minimo delta del materiale: 
    '                         minmat_ec2#(i)=epsmat_ec2#(i,0) (dim. nromat_ec2%)
    ' B21) maxmat_ec2#(nromat_ec2%) : massimo delta del materiale: 
    '                         maxmat_ec2#(i)=epsmat_ec2#(i,nropun_-1) (dim. nromat_ec2%)
    ' B22) defoeq_ec2#(3)   : Deformazioni di equilibrio
    '                          (defoeq_ec2#(1),defoeq_ec2#(2)) -->(z deforma,y deforma)
    '                          defoeq_ec2#(3) -->N deforma imposta
    ' B24) solrea_ec2#(3)   : Sollecitazioni reattive; dim 3 
    '                         = (Mz, My, N)
    ' B8) nromat_ec2%      : numero materiali
    '
    ' B9) npumat_ec2%(nromat_ec2%): numero dei punti che definiscono il materiale (dim. nromat_ec2)
    ' B18) coemat_ec2#(nromat_ec2%,nropun%,2)
    '                       : Coeff.equaz. costitutiva: S = a*eps^2+b*eps+c
    '                         (dim nromat_ec2%, nropun%,2)
    '                         coemat_ec2#(i,j,0)=a; coemat_ec2#(i,j,1)=b
    '                         coemat_ec2#(i,j,2)=c
    '
    ' B31) rapeps_ec2#     : E' il massimo valore (in condiz.soll. di calcolo) di
    '                        - eps_ser(i,j)/eps_min_ser(mat(i)) per eps_ser(i,j)<0
    '                        - eps_ser(i,j)/eps_max_ser(mat(i)) per eps_ser(i,j)>=0
    '                        nella resistenza del materiale
    '                        -1 se errore
    '
    ' MA) tipoflex_ec2%    =0 --> Pressoflessione deviata (Mz, My, N)
    '                      =1 --> Pressoflessione retta (Mz, N)
    '
    '1) Descrizione generale della classe PfdEc2
    '   -----------------------------------------
    'La porzione di codice Vb della classe è distribuita su tre file
    '   -PfdEc2.vb;       Ec2_funzioniBase.vb; Ec2_calcolodeformazioni.vb
    '
    'A) PfdEc2.vb
    '    - Dichiarazione dei parametri dim e delle variabili "condivise"
    '    - New: inizializzazione dei parametri dim
    'B) Ec2_funzioniBase.vb
    '    - funzioni di base per realizzare qualsiasi tipo di verifica
    'C) Ec2_calcolodeformazioni.vb
    '   -funzioni per calcolare le deformazioni di equilibrio
    '
    '
    Const EC2_MAXITERAZIONI As Integer = 100
    ''' <summary>
    ''' Floor for the convergence tolerances. Also the limit for merging coincident vertices, for
    ''' treating the reacting area as zero, and for coincident ordinates in the parabola fit.
    ''' </summary>
    Const EC2_NulloGenerico As Double = 0.000001
    ''' <summary>
    ''' Threshold for detecting an imposed contour strain and for coincident abscissas in the
    ''' parabola fit.
    ''' </summary>
    Const EC2_NulloEpsilon As Double = 0.000000001
    Public EC2001%              'numero massimo di vertici delle sezioni cls
    Public EC2002% ' A2         'numero massimo di vertici delle sezioni cls 
    '                           '(dimensione dei vettori ausiliari, posto uguale a 2*A)
    Public EC2003% ' C          'numero massimo di ferri 
    Public EC2004% ' D          'numero massimo di contorni della sezione cls
    Public EC2005% ' E          'numero massimo di materiali
    Public EC2006% ' F          'numero massimo di punti con cui viene definito il materiale
    ''' <summary>
    ''' Tension limit of the compression-only material, which keeps its tension ratio in
    ''' utl_rapportiepsilon very small.
    ''' </summary>
    Public EC2_EpsInfinito# = 1000
    ''' <summary>
    ''' Only indices 1..3 are used. It is zeroed and rebuilt on every Ec2_calcoloreazioni call, so
    ''' it always matches the last strains evaluated; the Newton step inverts it.
    ''' </summary>
    Public jacobiana#(3, 3)
    'Dati relativi ai contorni della sezione
    Public nrocon_ec2% = 0 ' H      'numero di contorni della sezione
    Public nrover_ec2%() ' I      'numero di vertici dei singoli contorni della sez
    Public punmaa_ec2%() ' L      'puntatore al materiale del contorno (dim nrocon_ec2%)
    Public defima_ec2#(,) ' M      'costanti dell'andamento lineare delle deforma  
    '                           'imposte per il contorno cls (dim nrocon_ec2%,3)
    Public defela_ec2#(,) ' N      'costanti dell'andamento lineare delle deformazioni
    '                           'elastiche per il contorno cls (dim nrocon_ec2%,3)
    Public zsez_ec2#(,) ' O      'coordinata z dei vertici della sez
    '                           '(dim nrocon_ec2%, nrover_ec2%)
    Public ysez_ec2#(,) ' P      'coordinata y dei vertici della sez
    '                           '(dim nrocon_ec2%,nrover_ec2%)

    'Dati relativi ai ferri
    Public nrofer_ec2% = 0 ' Q      'numero di ferri sezione cls
    Public zfer_ec2#() ' R      'coordinata z dei ferri
    Public yfer_ec2#() ' S      'coordinata y dei ferri
    Public afer_ec2#() ' T      'area dei ferri
    Public punmaf_ec2%() ' U      'puntatore al materiale del ferro (nrofer_ec2%)
    ''' <summary>
    ''' A value &gt;= 0 makes the bar also remove the concrete of that contour at its position,
    ''' using the contour's material and elastic plane.
    ''' </summary>
    Public puncof_ec2%() ' V      'puntatore al contorno al centro foro (se il
    '                           'ferro rappresenta il foro, altrimenti =-1)
    '                           '(dim nrofer_ec2%)
    Public defimf_ec2#() ' W      'deformazione imposta dei ferri (dim nrofer_ec2%)

    'Dati relativi ai fori
    Public nrofor_ec2% = 0 ' V1     'numero di fori sezione cls
    Public zfor_ec2#() ' V2     'coordinata z dei fori
    Public yfor_ec2#() ' V3     'coordinata y dei fori
    Public afor_ec2#() ' V4     'area dei fori
    ''' <summary>
    ''' Entries below 0 are skipped entirely by Ec2_calcoloreazioni.
    ''' </summary>
    Public puncfr_ec2%() ' V5     'puntatore al contorno del foro (se il ferro 
    '                           'rappresenta il contorno del foro, altrimenti =-1)
    '                           '(dim nrofor_ec2%)
    Public npnt_ec2% = 0 ' X      '(=1 --> N in zsn_ec2#, ysn_ec2#; 
    '                           ' =0 --> baricentro del cls reagente; 
    '                           ' =3 --> origine assi utente)
    Public zsn_ec2# ' Y      'lo z del punto di applicazione di N (=gestito da utente)
    Public ysn_ec2# ' Z      'lo y del punto di applicazione di N (=gestito da utente)

    ''' <summary>
    ''' Signed sum of the reacting sub-zone areas. At or below EC2_NulloGenerico the centroid below
    ''' is not recomputed.
    ''' </summary>
    Public arcls_ec2# ' A1     'area riduttore parzializzato
    Public zbcls_ec2# ' B1     'baricentro zeta del computo del cls reagente 
    Public ybcls_ec2# ' C1     'baricentro ipsilon del computo del cls reagente

    Public msgerr_ec2% = 0 '' A11    'messaggi di errore
    '                          = 1 --> si mostra il messaggio di errore
    '                          = 0 --> nessuna comunicazione di errore

    Public errore_ec2% '
    Public opzion_ec2$ = ""
    ''' <summary>
    ''' Index 0 is unused here and in tolsol_ec2, defoeq_ec2 and solrea_ec2; every loop over them
    ''' runs 1..3.
    ''' </summary>
    Public solage_ec2#(3) '' A13    'Sollecitazioni agenti (Mz, My, N)
    ''' <summary>
    ''' Each entry must be at least EC2_NulloGenerico, or Ec2_calcolodeformazioni stops with
    ''' errore_ec2 = 99.
    ''' </summary>
    Public tolsol_ec2#(3) '' A14    'Tolleranze da raggiungere per considerare convergente il
    '          'metodo. Newton può divergere se sono troppo basse
    Public tipoflex_ec2% = 0 ''  A15    'Tipologia della verifica:
    '                          '            =0 --> Pressoflessione deviata (Mz, My, N)
    '                          '            =1 --> Pressoflessione retta (Mz, N)
    '
    'MATERIALI
    Public nromat_ec2% = 0 '' B8
    Public npumat_ec2%() '' B9
    Public desmat_ec2$() '' A17
    Public epsmat_ec2#(,) ' A16
    Public coemat_ec2#(,,) ' B18
    Public minmat_ec2#() '' B20
    Public maxmat_ec2#() '' B21
    ''' <summary>
    ''' Same layout as the contour planes: eps(z,y) = defoeq(1)*y + defoeq(2)*z + defoeq(3). For
    ''' (0.001, 0, -0.002) the strain at y = 0.5 is -0.0015.
    ''' </summary>
    Public defoeq_ec2#(3) '' B22    'Deformazioni di equilibrio
    '                         '(defoeq_ec2#(1),defoeq_ec2#(2))
    '                         '   -->(z deforma,y deforma)
    '                         'defoeq_ec2#(3) -->N deforma imposta
    Public rapeps_ec2# '' B31
    ''' <summary>
    ''' Rebuilt by each Ec2_calcoloreazioni call. Moments are stored with the opposite sign of the
    ''' integrated stress moments; the axial force keeps its sign.
    ''' </summary>
    Public solrea_ec2#(3) ' B24    'Sollecitazioni reattive; dim 3 
    '
    Public Sub New(Optional MaxVertici% = 50, Optional MaxFerri% = 100, Optional MaxContorni% = 2, _
                   Optional MaxMateriali% = 4, Optional MaxVertMater% = 10)
        EC2001 = MaxVertici
        ' The sub-zone vertex buffers in Ec2_calcoloreazioni are sized from this value. A clipped
        ' sub-zone takes at most two vertices per contour edge and, with its closing copy, must
        ' fit in EC2002+1 slots.
        EC2002 = 2 * MaxVertici
        EC2003 = MaxFerri
        EC2004 = MaxContorni
        EC2005 = MaxMateriali
        EC2006 = MaxVertMater

        ReDim nrover_ec2%(EC2004)
        ReDim punmaa_ec2%(EC2004)
        ' Column 0 is unused. Columns 1..3 give the contour's strain plane eps = c1*y + c2*z + c3,
        ' as read by Ec2_epsela_.
        ReDim defima_ec2#(EC2004, 3)
        ReDim defela_ec2#(EC2004, 3)
        ' Vertex i of contour c is stored in column i. Column nrover_ec2(c) must repeat vertex 0,
        ' because every edge loop reads vertex i+1 up to i = nrover-1. ReDim's inclusive upper
        ' bound leaves room for that copy, so a contour holds at most EC2001 distinct vertices.
        ReDim zsez_ec2#(EC2004, EC2001)
        ReDim ysez_ec2#(EC2004, EC2001)
        'FERRI
        ReDim zfer_ec2#(EC2003)
        ReDim yfer_ec2#(EC2003)
        ReDim afer_ec2#(EC2003)
        ReDim punmaf_ec2%(EC2003)
        ReDim puncof_ec2%(EC2003)
        ReDim defimf_ec2#(EC2003)
        'MATERIALI
        ReDim npumat_ec2%(EC2005)
        ReDim desmat_ec2$(EC2005)
        ' Breakpoints of material m are stored ascending in columns 0..npumat-1. The segment
        ' search and the reaction sweep overwrite column npumat with the 9999999 sentinel, so
        ' npumat_ec2(m) may not exceed EC2006.
        ReDim epsmat_ec2#(EC2005, EC2006)
        ' Coefficients a, b, c of segment t of material m, with stress = a*eps^2+b*eps+c. Segment
        ' 0 lies below the first breakpoint and segment npumat above the last, so npumat+1
        ' segments are stored.
        ReDim coemat_ec2#(EC2005, EC2006, 2)
        ReDim minmat_ec2#(EC2005)
        ReDim maxmat_ec2#(EC2005)
    End Sub
End Class
End Namespace
