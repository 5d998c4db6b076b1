Imports System.Runtime.Serialization

''' <summary>
''' Base degli stili di disegno: nome, indice nell'insieme degli stili, visibilita', protezione e
''' modo di dimensionamento. Le classi derivate aggiungono i propri dati con AddObjectData e li
''' rileggono nel costruttore di deserializzazione.
''' </summary>
<Serializable()> Public MustInherit Class CadStile
   Implements ISerializable

   '  Tipologie di stile
   Public Enum TipologiaStile
      Testo
      Tratteggio
      Retino
      Quota
      QuotaConnessa
      Vettore
      ScalaGraduata
      Immagine
   End Enum

   Private m_nome As String
   Private m_ind As Integer
   Private m_vis As Boolean
   Private m_pro As Boolean
   Private m_dim As Cad.DimensioniStile
   ''' <summary>
   ''' Not serialized, so it is Nothing after deserialization until Assegna runs, and until then
   ''' SegnalaStileCambiato does nothing.
   ''' </summary>
   <NonSerialized()> Private m_ins As CadInsStili

   Protected Sub New(ByVal nome As String, ByVal ind As Integer, ByVal vis As Boolean, ByVal pro As Boolean)
      m_nome = nome
      m_ind = ind
      m_vis = vis
      m_pro = pro
      ' A new style always starts in Riferimento dimension mode.
      m_dim = Cad.DimensioniStile.Riferimento
   End Sub

   ''' <summary>
   ''' The keys read here must match those written in GetObjectData; a derived class calls this and
   ''' then reads back the values it added in AddObjectData.
   ''' </summary>
   Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
      m_nome = info.GetString("Nome")
      m_ind = info.GetInt32("Indice")
      m_vis = info.GetBoolean("Visibile")
      m_pro = info.GetBoolean("Protetto")
      m_dim = CType(info.GetValue("DimensioniStile", GetType(Cad.DimensioniStile)), Cad.DimensioniStile)
   End Sub

   ''' <summary>
   ''' The five base values are written first, then AddObjectData lets the derived class append its
   ''' own under its own keys.
   ''' </summary>
   Public Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) Implements ISerializable.GetObjectData
      info.AddValue("Nome", m_nome)
      info.AddValue("Indice", m_ind)
      info.AddValue("Visibile", m_vis)
      info.AddValue("Protetto", m_pro)
      info.AddValue("DimensioniStile", m_dim, GetType(Cad.DimensioniStile))
      AddObjectData(info, context)
   End Sub

   '  I dati delle classi derivate tornano a puntare allo stile che li contiene
   <OnDeserialized()> Private Sub DopoDeserializzazione(ByVal context As StreamingContext)
      ' Walks from the runtime type up to, but not including, CadStile; DeclaredOnly makes each
      ' level list only its own fields, so no field is visited twice, and every field whose value
      ' is a CadDati is pointed back at this style, whatever the field's declared type.
      Dim t As Type = Me.GetType()
      While t IsNot Nothing AndAlso t IsNot GetType(CadStile)
         For Each f In t.GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.DeclaredOnly)
            Dim d As CadDati = TryCast(f.GetValue(Me), CadDati)
            If d IsNot Nothing Then d.Stile = Me
         Next
         t = t.BaseType
      End While
   End Sub

   Protected MustOverride Sub AddObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
   Friend MustOverride ReadOnly Property StileTipo() As TipologiaStile
   Friend MustOverride Function Clone() As CadStile

   Public Overrides Function Equals(ByVal obj As Object) As Boolean
      Dim s As CadStile = TryCast(obj, CadStile)
      ' Styles of different runtime types never compare equal, even when their names match.
      If s Is Nothing OrElse s.GetType() IsNot Me.GetType() Then Return False
      ' Index, the containing set and derived-class data are not compared; VB string "=" treats
      ' Nothing and "" as equal.
      Return m_nome = s.m_nome AndAlso m_vis = s.m_vis AndAlso m_pro = s.m_pro AndAlso m_dim = s.m_dim
   End Function
   Public Overrides Function GetHashCode() As Integer
      ' Equal styles share a name and a runtime type, hence the same StileTipo, so they hash
      ' alike; a Nothing name hashes as "", which matches how Equals treats it.
      Return If(m_nome, String.Empty).GetHashCode() Xor CInt(StileTipo)
   End Function

   '  Avvisa l'insieme che contiene lo stile che lo stile e' cambiato
   Protected Friend Sub SegnalaStileCambiato()
      ' Only a style attached to a set through Assegna notifies anyone.
      If m_ins IsNot Nothing Then m_ins.SegnalaCambiamento(Me)
   End Sub

   <ComponentModel.Category("MideVan - Stile"), ComponentModel.Description("Nome dello stile.")> Public Property Nome() As String
      Get
         Return m_nome
      End Get
      Set(ByVal value As String)
         ' An unchanged value neither stores nor notifies; Nothing and "" count as the same here.
         If m_nome = value Then Exit Property
         m_nome = value
         SegnalaStileCambiato()
      End Set
   End Property
   <ComponentModel.Browsable(False)> Public ReadOnly Property Indice() As Integer
      Get
         Return m_ind
      End Get
   End Property
   <ComponentModel.Category("MideVan - Stile"), ComponentModel.DefaultValue(True)> Public Property Visibile() As Boolean
      Get
         Return m_vis
      End Get
      Set(ByVal value As Boolean)
         If m_vis = value Then Exit Property
         m_vis = value
         SegnalaStileCambiato()
      End Set
   End Property
   <ComponentModel.Browsable(False)> Public Property Protetto() As Boolean
      Get
         Return m_pro
      End Get
      Set(ByVal value As Boolean)
         ' Unlike the other setters, this one always stores and never notifies the set.
         m_pro = value
      End Set
   End Property
   <ComponentModel.Category("MideVan - Stile"), ComponentModel.Description("Modo in cui si interpretano le dimensioni dello stile.")> Public Property DimensioniStile() As Cad.DimensioniStile
      Get
         Return m_dim
      End Get
      Set(ByVal value As Cad.DimensioniStile)
         If m_dim = value Then Exit Property
         m_dim = value
         SegnalaStileCambiato()
      End Set
   End Property

   ''' <summary>
   ''' Apart from construction and deserialization, this is the only place the index and the owning
   ''' set change.
   ''' </summary>
   Friend Sub Assegna(ByVal ins As CadInsStili, ByVal ind As Integer)
      m_ins = ins
      m_ind = ind
   End Sub
End Class
