Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

''' <summary>
''' Immagini, texture e modelli 3D della libreria.
''' </summary>
''' <remarks>
''' Le immagini e le texture sono un'unica immagine bianca segnaposto; i modelli un unico cubo
''' segnaposto (Risorse/segnaposto.obj).
''' </remarks>
Public NotInheritable Class Risorse

    Private Sub New()
    End Sub

    Public Enum NomeImmagine
        MuraturaEstesa
        CadRetinoMuratura
        Piastrella_argilla_sabbiosa_marrone
        Piastrella_sabbia_ghiaiosa
        Piastrella_pietra_aggregata
        simbolo_ter_coesivo
        simbolo_ter_non_coesivo
        simbolo_ter_roccia
    End Enum

    Public Enum NomeTexture
        erba
        sabbia
        ghiaia
        argilla
        limo
        terra
        roccia
        cls
        muro
        rivest
        falda
    End Enum

    Public Enum NomeModello
        alberello_pesco
        alberello_dalritec
        un_missile
        un_missile_1
        un_missile_2
        un_missile_3
        un_flag
        un_dinosaurus
        un_dinosaurus2
        un_dado
    End Enum

    ''' <summary>L'immagine di nome nome.</summary>
    Public Shared Function CaricaImmagine(ByVal nome As NomeImmagine) As Image
        Dim bmp As New Bitmap(16, 16)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
        End Using
        Return bmp
    End Function

    ''' <summary>Scrive la texture nella cartella (creata se manca) come nome.png e ne rende il percorso.</summary>
    Public Shared Function SalvaTexture(ByVal nome As NomeTexture, ByVal cartella As String) As String
        Directory.CreateDirectory(cartella)
        Dim f As String = Path.Combine(cartella, nome.ToString() & ".png")
        Using img As Image = CaricaImmagine(NomeImmagine.MuraturaEstesa), fs As FileStream = File.Create(f)
            img.Save(fs, ImageFormat.Png)
        End Using
        Return f
    End Function

    ''' <summary>Scrive il modello nella cartella (creata se manca) come nome.obj e ne rende il percorso.</summary>
    Public Shared Function SalvaModello(ByVal nome As NomeModello, ByVal cartella As String) As String
        Directory.CreateDirectory(cartella)
        Dim f As String = Path.Combine(cartella, nome.ToString() & ".obj")
        Using s As Stream = GetType(Risorse).Assembly.GetManifestResourceStream("MideVan.segnaposto.obj")
            Using fs As FileStream = File.Create(f)
                s.CopyTo(fs)
            End Using
        End Using
        Return f
    End Function

End Class
