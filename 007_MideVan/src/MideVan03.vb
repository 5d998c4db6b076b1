Namespace Global.MideVan03

  ''' <summary>
  ''' Chiave di licenza dei moduli.
  ''' </summary>
  Public NotInheritable Class Chiave

    ''' <summary>
    ''' Moduli a cui una licenza puo' dare accesso.
    ''' </summary>
    Public Enum IndiceModulo
      Muri = 0
      IS_Ge_Massi = 1
      GeoMassiMultiShp = 2
      GM = 3
      IS_GeoRocce = 4
    End Enum

    Private Sub New()
    End Sub

  End Class

  ''' <summary>
  ''' Funzioni di servizio sui testi.
  ''' </summary>
  Public Module FunzioniBanali

    ''' <summary>
    ''' Cerca nel testo la coppia chiave/valore "chiave" &amp; sep &amp; "valore" (le coppie sono
    ''' separate da "|" o da spazi, come in "|sn=3|pn=1|" o "fileinp=c:\a.gms") e ne restituisce il
    ''' valore in res. Un valore o una coppia tra virgolette puo' contenere spazi. Restituisce False, lasciando res
    ''' invariato, se la chiave non c'e'. Il confronto della chiave non distingue le maiuscole.
    ''' </summary>
    Public Function EstraiStringaDaTesto(ByVal testo As String, ByVal chiave As String, ByRef res As String, ByVal sep As String) As Boolean
      If String.IsNullOrEmpty(testo) OrElse String.IsNullOrEmpty(chiave) Then Return False
      Dim cerca As String = chiave & sep
      Dim pos As Integer = 0
      Do
        Dim i As Integer = testo.IndexOf(cerca, pos, StringComparison.OrdinalIgnoreCase)
        If i < 0 Then Return False
        ' La chiave deve iniziare una coppia: "ilat" non si trova dentro "xilat".
        If i = 0 OrElse testo(i - 1) = "|"c OrElse Char.IsWhiteSpace(testo(i - 1)) OrElse testo(i - 1) = """"c Then
          Dim ini As Integer = i + cerca.Length
          Dim fin As Integer
          ' tra virgolette la coppia intera ("fileinp=c:\a b.gms") o il solo valore
          Dim tra As Boolean = i > 0 AndAlso testo(i - 1) = """"c
          If Not tra AndAlso ini < testo.Length AndAlso testo(ini) = """"c Then
            ini += 1
            tra = True
          End If
          If tra Then
            fin = testo.IndexOf(""""c, ini)
            If fin < 0 Then fin = testo.Length
          Else
            fin = ini
            While fin < testo.Length AndAlso testo(fin) <> "|"c AndAlso Not Char.IsWhiteSpace(testo(fin)) AndAlso testo(fin) <> """"c
              fin += 1
            End While
          End If
          res = testo.Substring(ini, fin - ini)
          Return True
        End If
        pos = i + 1
      Loop
    End Function

  End Module

  ''' <summary>
  ''' Cartelle e nomi del programma in corso, impostati all'avvio da EstDatiProgramma.
  ''' </summary>
  Public Module Direttori

    ''' <summary>
    ''' Cartelle di lavoro.
    ''' </summary>
    Public Class DatiDirettori
      ''' <summary>Cartella di lavoro.</summary>
      Public dirlav As String = String.Empty
      ''' <summary>Cartella del programma.</summary>
      Public dirprg As String = String.Empty
      ''' <summary>Cartella dei file personalizzati.</summary>
      Public dircus As String = String.Empty
    End Class

    ''' <summary>Titolo del programma.</summary>
    Public titoloprog As String = String.Empty
    ''' <summary>Nome base dei file proposti dal programma.</summary>
    Public inifile As String = String.Empty
    ''' <summary>Cartelle del programma.</summary>
    Public ddol As New DatiDirettori

  End Module

End Namespace
