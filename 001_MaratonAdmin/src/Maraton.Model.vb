' Defines Entity Framework entity classes that an ObjectContext fills from the MaratonModel
' conceptual model and tracks for saving. Each class inherits EntityObject and keeps every column
' in a private backing field. Every property write goes through ReportPropertyChanging, then
' StructuralObject.SetValidValue, then ReportPropertyChanged, so the context's state manager can
' record the original and current values. Shared Create* factories build detached instances that
' hold only the non-nullable columns. USUARIO alone also exposes relationships, which its
' RelationshipManager resolves by relationship name and role name rather than from stored fields.
' Option Strict is why the relationship code casts Me explicitly to IEntityWithRelationships.
Option Strict On
Option Explicit On
Option Infer Off

Imports System
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Data.EntityClient
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Runtime.Serialization


   '''<summary>
   '''No Metadata Documentation available.
   '''</summary>
<Serializable(),  _
 EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="PREMIO"),  _
 DataContractAttribute(IsReference:=true)>  _
Public Class PREMIO
       Inherits EntityObject
	
	#Region "Factory Method"
	
	'''<summary>
   '''Create a new PREMIO object.
   '''</summary>
   '''<param name="iD_PREMIO">Initial value of the ID_PREMIO property.</param>
   '''<param name="dS_TITULO">Initial value of the DS_TITULO property.</param>
   '''<param name="dS_PREMIO">Initial value of the DS_PREMIO property.</param>
   '''<param name="dT_FECHA">Initial value of the DT_FECHA property.</param>
	Public Shared Function CreatePREMIO(ByVal iD_PREMIO As Integer, ByVal dS_TITULO As String, ByVal dS_PREMIO As String, ByVal dT_FECHA As Date) As PREMIO
		' Builds a detached PREMIO from the four non-nullable columns, leaving OB_PREMIO and the
		' four trailing nullable columns unset. Each argument goes through its property setter, so
		' a Nothing title or description throws here instead of at save time. Example:
		' CreatePREMIO(0, ...) leaves _ID_PREMIO at 0 without raising notifications, because the
		' key setter skips a value equal to the current one.
		Dim entity As PREMIO = New PREMIO
		entity.ID_PREMIO = iD_PREMIO
		entity.DS_TITULO = dS_TITULO
		entity.DS_PREMIO = dS_PREMIO
		entity.DT_FECHA = dT_FECHA
		Return entity
	End Function
	
	#End Region 
	
	#Region "Primitive Properties"
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false), DataMemberAttribute()>  _
	Public Property ID_PREMIO() As Integer
		Get
			Return Me._ID_PREMIO
		End Get
		Set
			' The equality guard makes writing the current key again a no-op. Once the entity is
			' attached, the framework rejects change reports on key properties, so a same-value
			' write must never reach ReportPropertyChanging.
			If (Me._ID_PREMIO <> value) Then
				' Changing is reported before the field is overwritten so the tracker can still
				' read the old value as the original.
				Me.ReportPropertyChanging("ID_PREMIO")
				Me._ID_PREMIO = StructuralObject.SetValidValue(value)
				' Reporting after the write lets the tracker see the new value and raises
				' PropertyChanged for any bound listeners.
				Me.ReportPropertyChanged("ID_PREMIO")
			End If
		End Set
	End Property
	''' <summary>
	''' Backing field for the single-column key. It stays 0 until the factory or materialization
	''' assigns it.
	''' </summary>
	Private _ID_PREMIO As Integer
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), DataMemberAttribute()>  _
	Public Property DS_TITULO() As String
		Get
			Return Me._DS_TITULO
		End Get
		Set
			' Non-key setters have no equality guard, so assigning the value already held still
			' raises both notifications.
			Me.ReportPropertyChanging("DS_TITULO")
			' False declares the column non-nullable, so SetValidValue throws on Nothing. This
			' flag must stay in step with IsNullable:=false in the attribute.
			Me._DS_TITULO = StructuralObject.SetValidValue(value, false)
			Me.ReportPropertyChanged("DS_TITULO")
		End Set
	End Property
	Private _DS_TITULO As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false,IsNullable:=false), DataMemberAttribute()>  _
	Public Property DS_PREMIO() As String
		Get
			Return Me._DS_PREMIO
		End Get
		Set
			Me.ReportPropertyChanging("DS_PREMIO")
			Me._DS_PREMIO = StructuralObject.SetValidValue(value, false)
			Me.ReportPropertyChanged("DS_PREMIO")
		End Set
	End Property
	Private _DS_PREMIO As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property OB_PREMIO() As Byte()
		Get
			' Unlike the other getters, the binary column is read through GetValidValue rather
			' than returned directly. Keep that pairing with the SetValidValue call if the field
			' handling changes.
			Return StructuralObject.GetValidValue(Me._OB_PREMIO)
		End Get
		Set
			Me.ReportPropertyChanging("OB_PREMIO")
			' True allows Nothing, matching IsNullable:=true, so the row can be stored with no
			' binary content.
			Me._OB_PREMIO = StructuralObject.SetValidValue(value, true)
			Me.ReportPropertyChanged("OB_PREMIO")
		End Set
	End Property
	Private _OB_PREMIO As Byte()
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), DataMemberAttribute()>  _
	Public Property DT_FECHA() As Date
		Get
			Return Me._DT_FECHA
		End Get
		Set
			Me.ReportPropertyChanging("DT_FECHA")
			' Date is a value type, so this overload takes no nullability flag. An unset DT_FECHA
			' holds Date's default value rather than Nothing.
			Me._DT_FECHA = StructuralObject.SetValidValue(value)
			Me.ReportPropertyChanged("DT_FECHA")
		End Set
	End Property
	Private _DT_FECHA As Date
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property DS_USUALTA() As String
		Get
			Return Me._DS_USUALTA
		End Get
		Set
			Me.ReportPropertyChanging("DS_USUALTA")
			' This and the remaining nullable string and date columns are not factory parameters,
			' so callers must set them explicitly to have them stored.
			Me._DS_USUALTA = StructuralObject.SetValidValue(value, true)
			Me.ReportPropertyChanged("DS_USUALTA")
		End Set
	End Property
	Private _DS_USUALTA As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property DT_FECALTA() As Nullable(Of Date)
		Get
			Return Me._DT_FECALTA
		End Get
		Set
			Me.ReportPropertyChanging("DT_FECALTA")
			' For Nullable(Of Date), Nothing passes through as a valid value.
			Me._DT_FECALTA = StructuralObject.SetValidValue(value)
			Me.ReportPropertyChanged("DT_FECALTA")
		End Set
	End Property
	Private _DT_FECALTA As Nullable(Of Date)
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property DS_USUMOD() As String
		Get
			Return Me._DS_USUMOD
		End Get
		Set
			Me.ReportPropertyChanging("DS_USUMOD")
			Me._DS_USUMOD = StructuralObject.SetValidValue(value, true)
			Me.ReportPropertyChanged("DS_USUMOD")
		End Set
	End Property
	Private _DS_USUMOD As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property DT_FECMOD() As Nullable(Of Date)
		Get
			Return Me._DT_FECMOD
		End Get
		Set
			Me.ReportPropertyChanging("DT_FECMOD")
			Me._DT_FECMOD = StructuralObject.SetValidValue(value)
			Me.ReportPropertyChanged("DT_FECMOD")
		End Set
	End Property
	Private _DT_FECMOD As Nullable(Of Date)
	
	#End Region 
	
End Class

'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
<Serializable(),  _
 DataContractAttribute(IsReference:=true),  _
 EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="USUARIO")>  _
Public Class USUARIO
       Inherits EntityObject
	
	#Region "Factory Method"
	
	'''<summary>
   '''Create a new USUARIO object.
   '''</summary>
   '''<param name="iD_USUARIO">Initial value of the ID_USUARIO property.</param>
   '''<param name="dS_NOMBRE">Initial value of the DS_NOMBRE property.</param>
   '''<param name="dS_APELLIDO1">Initial value of the DS_APELLIDO1 property.</param>
   '''<param name="dS_APELLIDO2">Initial value of the DS_APELLIDO2 property.</param>
   '''<param name="dS_LOGIN">Initial value of the DS_LOGIN property.</param>
   '''<param name="dS_PASSWORD">Initial value of the DS_PASSWORD property.</param>
   '''<param name="eN_EDAD">Initial value of the EN_EDAD property.</param>
   '''<param name="cH_SEXO">Initial value of the CH_SEXO property.</param>
   '''<param name="dS_EMAIL">Initial value of the DS_EMAIL property.</param>
	Public Shared Function CreateUSUARIO(ByVal iD_USUARIO As Integer, ByVal dS_NOMBRE As String, ByVal dS_APELLIDO1 As String, ByVal dS_APELLIDO2 As String, ByVal dS_LOGIN As String, ByVal dS_PASSWORD As String, ByVal eN_EDAD As Integer, ByVal cH_SEXO As String, ByVal dS_EMAIL As String) As USUARIO
		' Sets the nine non-nullable columns: two integers and seven strings. ID_CENTRO,
		' DT_FECBAJA, the four trailing nullable columns and all relationships stay unset. Any
		' Nothing among the seven string arguments throws in its setter before the entity is
		' returned.
		Dim entity As USUARIO = New USUARIO
		entity.ID_USUARIO = iD_USUARIO
		entity.DS_NOMBRE = dS_NOMBRE
		entity.DS_APELLIDO1 = dS_APELLIDO1
		entity.DS_APELLIDO2 = dS_APELLIDO2
		entity.DS_LOGIN = dS_LOGIN
		entity.DS_PASSWORD = dS_PASSWORD
		entity.EN_EDAD = eN_EDAD
		entity.CH_SEXO = cH_SEXO
		entity.DS_EMAIL = dS_EMAIL
		Return entity
	End Function
	
	#End Region 
	
	#Region "Primitive Properties"
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false), DataMemberAttribute()>  _
	Public Property ID_USUARIO() As Integer
		Get
			Return Me._ID_USUARIO
		End Get
		Set
			' As in PREMIO, only a different ID reaches the change notifications, which keeps a
			' same-value write from tripping the key-change check on an attached entity.
			If (Me._ID_USUARIO <> value) Then
				Me.ReportPropertyChanging("ID_USUARIO")
				Me._ID_USUARIO = StructuralObject.SetValidValue(value)
				Me.ReportPropertyChanged("ID_USUARIO")
			End If
		End Set
	End Property
	Private _ID_USUARIO As Integer
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property ID_CENTRO() As Nullable(Of Integer)
		Get
			Return Me._ID_CENTRO
		End Get
		Set
			' A nullable integer column held next to the CENTRO navigation property below. This
			' class does not copy values between the two.
			Me.ReportPropertyChanging("ID_CENTRO")
			Me._ID_CENTRO = StructuralObject.SetValidValue(value)
			Me.ReportPropertyChanged("ID_CENTRO")
		End Set
	End Property
	Private _ID_CENTRO As Nullable(Of Integer)
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), DataMemberAttribute()>  _
	Public Property DS_NOMBRE() As String
		Get
			Return Me._DS_NOMBRE
		End Get
		Set
			Me.ReportPropertyChanging("DS_NOMBRE")
			Me._DS_NOMBRE = StructuralObject.SetValidValue(value, false)
			Me.ReportPropertyChanged("DS_NOMBRE")
		End Set
	End Property
	Private _DS_NOMBRE As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), DataMemberAttribute()>  _
	Public Property DS_APELLIDO1() As String
		Get
			Return Me._DS_APELLIDO1
		End Get
		Set
			Me.ReportPropertyChanging("DS_APELLIDO1")
			Me._DS_APELLIDO1 = StructuralObject.SetValidValue(value, false)
			Me.ReportPropertyChanged("DS_APELLIDO1")
		End Set
	End Property
	Private _DS_APELLIDO1 As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), DataMemberAttribute()>  _
	Public Property DS_APELLIDO2() As String
		Get
			Return Me._DS_APELLIDO2
		End Get
		Set
			Me.ReportPropertyChanging("DS_APELLIDO2")
			Me._DS_APELLIDO2 = StructuralObject.SetValidValue(value, false)
			Me.ReportPropertyChanged("DS_APELLIDO2")
		End Set
	End Property
	Private _DS_APELLIDO2 As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), DataMemberAttribute()>  _
	Public Property DS_LOGIN() As String
		Get
			Return Me._DS_LOGIN
		End Get
		Set
			Me.ReportPropertyChanging("DS_LOGIN")
			Me._DS_LOGIN = StructuralObject.SetValidValue(value, false)
			Me.ReportPropertyChanged("DS_LOGIN")
		End Set
	End Property
	Private _DS_LOGIN As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), DataMemberAttribute()>  _
	Public Property DS_PASSWORD() As String
		Get
			Return Me._DS_PASSWORD
		End Get
		Set
			Me.ReportPropertyChanging("DS_PASSWORD")
			' The setter rejects only Nothing and stores whatever string it is given.
			Me._DS_PASSWORD = StructuralObject.SetValidValue(value, false)
			Me.ReportPropertyChanged("DS_PASSWORD")
		End Set
	End Property
	Private _DS_PASSWORD As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), DataMemberAttribute()>  _
	Public Property EN_EDAD() As Integer
		Get
			Return Me._EN_EDAD
		End Get
		Set
			Me.ReportPropertyChanging("EN_EDAD")
			' No range check is applied, so zero, negative values and any other Integer are
			' accepted.
			Me._EN_EDAD = StructuralObject.SetValidValue(value)
			Me.ReportPropertyChanged("EN_EDAD")
		End Set
	End Property
	Private _EN_EDAD As Integer
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), DataMemberAttribute()>  _
	Public Property CH_SEXO() As String
		Get
			Return Me._CH_SEXO
		End Get
		Set
			Me.ReportPropertyChanging("CH_SEXO")
			' Typed as String with no length or content check, so any non-Nothing text is
			' accepted.
			Me._CH_SEXO = StructuralObject.SetValidValue(value, false)
			Me.ReportPropertyChanged("CH_SEXO")
		End Set
	End Property
	Private _CH_SEXO As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false), DataMemberAttribute()>  _
	Public Property DS_EMAIL() As String
		Get
			Return Me._DS_EMAIL
		End Get
		Set
			Me.ReportPropertyChanging("DS_EMAIL")
			Me._DS_EMAIL = StructuralObject.SetValidValue(value, false)
			Me.ReportPropertyChanged("DS_EMAIL")
		End Set
	End Property
	Private _DS_EMAIL As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property DT_FECBAJA() As Nullable(Of Date)
		Get
			Return Me._DT_FECBAJA
		End Get
		Set
			Me.ReportPropertyChanging("DT_FECBAJA")
			' Nullable, so Nothing stays a valid value.
			Me._DT_FECBAJA = StructuralObject.SetValidValue(value)
			Me.ReportPropertyChanged("DT_FECBAJA")
		End Set
	End Property
	Private _DT_FECBAJA As Nullable(Of Date)
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false,IsNullable:=true), DataMemberAttribute()>  _
	Public Property DS_USUALTA() As String
		Get
			Return Me._DS_USUALTA
		End Get
		Set
			Me.ReportPropertyChanging("DS_USUALTA")
			Me._DS_USUALTA = StructuralObject.SetValidValue(value, true)
			Me.ReportPropertyChanged("DS_USUALTA")
		End Set
	End Property
	Private _DS_USUALTA As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property DT_FECALTA() As Nullable(Of Date)
		Get
			Return Me._DT_FECALTA
		End Get
		Set
			Me.ReportPropertyChanging("DT_FECALTA")
			Me._DT_FECALTA = StructuralObject.SetValidValue(value)
			Me.ReportPropertyChanged("DT_FECALTA")
		End Set
	End Property
	Private _DT_FECALTA As Nullable(Of Date)
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property DS_USUMOD() As String
		Get
			Return Me._DS_USUMOD
		End Get
		Set
			Me.ReportPropertyChanging("DS_USUMOD")
			Me._DS_USUMOD = StructuralObject.SetValidValue(value, true)
			Me.ReportPropertyChanged("DS_USUMOD")
		End Set
	End Property
	Private _DS_USUMOD As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false,IsNullable:=true), DataMemberAttribute()>  _
	Public Property DT_FECMOD() As Nullable(Of Date)
		Get
			Return Me._DT_FECMOD
		End Get
		Set
			Me.ReportPropertyChanging("DT_FECMOD")
			Me._DT_FECMOD = StructuralObject.SetValidValue(value)
			Me.ReportPropertyChanged("DT_FECMOD")
		End Set
	End Property
	Private _DT_FECMOD As Nullable(Of Date)
	
	#End Region 
	
	#Region "Navigation Properties"
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<XmlIgnoreAttribute(),  _
	 SoapIgnoreAttribute(),  _
	 DataMemberAttribute(),  _
	 EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_USUARIO_CENTRO", "CENTRO")>  _
	Public Property CENTRO() As CENTRO
		Get
			' Reads the EntityReference for role CENTRO of MaratonModel.FK_USUARIO_CENTRO. Value
			' is Nothing when no CENTRO is currently attached to that reference, so check it
			' before dereferencing.
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_USUARIO_CENTRO", "CENTRO").Value
		End Get
		Set
			' Assigning Value lets the framework update both ends of the relationship. Assigning
			' Nothing removes this entity's link to its current CENTRO.
			CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_USUARIO_CENTRO", "CENTRO").Value = value
		End Set
	End Property
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<BrowsableAttribute(false),  _
	 DataMemberAttribute()>  _
	Public Property CENTROReference() As EntityReference(Of CENTRO)
		Get
			' Exposes the EntityReference itself, whose Load and EntityKey members reach the
			' relationship without going through Value. BrowsableAttribute(false) hides it from
			' property grids.
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_USUARIO_CENTRO", "CENTRO")
		End Get
		Set
			' Assigning Nothing is ignored. A non-Nothing reference, such as one rebuilt by
			' data-contract deserialization, is wired into this entity's RelationshipManager.
			If (Not (value) Is Nothing) Then
				CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of CENTRO)("MaratonModel.FK_USUARIO_CENTRO", "CENTRO", value)
			End If
		End Set
	End Property
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<XmlIgnoreAttribute(),  _
	 SoapIgnoreAttribute(),  _
	 DataMemberAttribute(),  _
	 EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_COMENTARIO_USUARIO", "COMENTARIO")>  _
	Public Property COMENTARIO() As EntityCollection(Of COMENTARIO)
		Get
			' Returns the live collection for FK_COMENTARIO_USUARIO, so adding or removing items
			' changes the relationship in the context. XmlIgnore and SoapIgnore leave the
			' collection out of XML and SOAP output. It is still a data member, and IsReference on
			' the class makes repeated references to one object serialize once.
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of COMENTARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "COMENTARIO")
		End Get
		Set
			If (Not (value) Is Nothing) Then
				' As with CENTROReference, only a non-Nothing collection is adopted. Nothing
				' leaves the existing collection in place.
				CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of COMENTARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "COMENTARIO", value)
			End If
		End Set
	End Property
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<XmlIgnoreAttribute(),  _
	 SoapIgnoreAttribute(),  _
	 DataMemberAttribute(),  _
	 EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_INSCRIPCION_USUARIO", "INSCRIPCION")>  _
	Public Property INSCRIPCION() As EntityCollection(Of INSCRIPCION)
		Get
			' Same pattern as COMENTARIO, using relationship FK_INSCRIPCION_USUARIO and role
			' INSCRIPCION.
			Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of INSCRIPCION)("MaratonModel.FK_INSCRIPCION_USUARIO", "INSCRIPCION")
		End Get
		Set
			If (Not (value) Is Nothing) Then
				CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of INSCRIPCION)("MaratonModel.FK_INSCRIPCION_USUARIO", "INSCRIPCION", value)
			End If
		End Set
	End Property
	
	#End Region 
	
End Class

'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
<Serializable(),  _
 DataContractAttribute(IsReference:=true),  _
 EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="VW_ESTADISTICAS")>  _
Public Class VW_ESTADISTICAS
       Inherits EntityObject
	
	#Region "Factory Method"
	
	'''<summary>
   '''Create a new VW_ESTADISTICAS object.
   '''</summary>
   '''<param name="iD_USUARIO">Initial value of the ID_USUARIO property.</param>
	Public Shared Function CreateVW_ESTADISTICAS(ByVal iD_USUARIO As Integer) As VW_ESTADISTICAS
		' Only the key is required. Example: CreateVW_ESTADISTICAS(5) gives ID_USUARIO 5, with
		' CARRERAS, MEJOR_PUESTO, MEDIO_PUESTO and PEOR_PUESTO all Nothing.
		Dim entity As VW_ESTADISTICAS = New VW_ESTADISTICAS
		entity.ID_USUARIO = iD_USUARIO
		Return entity
	End Function
	
	#End Region 
	
	#Region "Primitive Properties"
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false), DataMemberAttribute()>  _
	Public Property ID_USUARIO() As Integer
		Get
			Return Me._ID_USUARIO
		End Get
		Set
			' ID_USUARIO is the only key, so a context holds at most one VW_ESTADISTICAS instance
			' per ID value. A second row with the same ID resolves to the same object.
			If (Me._ID_USUARIO <> value) Then
				Me.ReportPropertyChanging("ID_USUARIO")
				Me._ID_USUARIO = StructuralObject.SetValidValue(value)
				Me.ReportPropertyChanged("ID_USUARIO")
			End If
		End Set
	End Property
	Private _ID_USUARIO As Integer
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property CARRERAS() As Nullable(Of Integer)
		Get
			Return Me._CARRERAS
		End Get
		Set
			' Nullable, so a missing value is Nothing rather than 0. The same applies to the three
			' columns that follow.
			Me.ReportPropertyChanging("CARRERAS")
			Me._CARRERAS = StructuralObject.SetValidValue(value)
			Me.ReportPropertyChanged("CARRERAS")
		End Set
	End Property
	Private _CARRERAS As Nullable(Of Integer)
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property MEJOR_PUESTO() As Nullable(Of Integer)
		Get
			Return Me._MEJOR_PUESTO
		End Get
		Set
			Me.ReportPropertyChanging("MEJOR_PUESTO")
			Me._MEJOR_PUESTO = StructuralObject.SetValidValue(value)
			Me.ReportPropertyChanged("MEJOR_PUESTO")
		End Set
	End Property
	Private _MEJOR_PUESTO As Nullable(Of Integer)
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property MEDIO_PUESTO() As Nullable(Of Integer)
		Get
			Return Me._MEDIO_PUESTO
		End Get
		Set
			Me.ReportPropertyChanging("MEDIO_PUESTO")
			Me._MEDIO_PUESTO = StructuralObject.SetValidValue(value)
			Me.ReportPropertyChanged("MEDIO_PUESTO")
		End Set
	End Property
	Private _MEDIO_PUESTO As Nullable(Of Integer)
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property PEOR_PUESTO() As Nullable(Of Integer)
		Get
			Return Me._PEOR_PUESTO
		End Get
		Set
			Me.ReportPropertyChanging("PEOR_PUESTO")
			Me._PEOR_PUESTO = StructuralObject.SetValidValue(value)
			Me.ReportPropertyChanged("PEOR_PUESTO")
		End Set
	End Property
	Private _PEOR_PUESTO As Nullable(Of Integer)
	
	#End Region 
	
End Class

'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
<Serializable(),  _
 DataContractAttribute(IsReference:=true),  _
 EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="VW_PATROCINADOR_COMPETICION")>  _
Public Class VW_PATROCINADOR_COMPETICION
       Inherits EntityObject
	
	#Region "Factory Method"
	
	'''<summary>
   '''Create a new VW_PATROCINADOR_COMPETICION object.
   '''</summary>
   '''<param name="iD_PATROCINADOR">Initial value of the ID_PATROCINADOR property.</param>
   '''<param name="dS_TITULO">Initial value of the DS_TITULO property.</param>
   '''<param name="dS_PATROCINADOR">Initial value of the DS_PATROCINADOR property.</param>
   '''<param name="iD_COMPETICION">Initial value of the ID_COMPETICION property.</param>
	Public Shared Function CreateVW_PATROCINADOR_COMPETICION(ByVal iD_PATROCINADOR As Integer, ByVal dS_TITULO As String, ByVal dS_PATROCINADOR As String, ByVal iD_COMPETICION As Integer) As VW_PATROCINADOR_COMPETICION
		' The four arguments are exactly the four key columns, so identity needs all of them.
		' OB_LOGOTIPO and the date and user columns stay unset.
		Dim entity As VW_PATROCINADOR_COMPETICION = New VW_PATROCINADOR_COMPETICION
		entity.ID_PATROCINADOR = iD_PATROCINADOR
		entity.DS_TITULO = dS_TITULO
		entity.DS_PATROCINADOR = dS_PATROCINADOR
		entity.ID_COMPETICION = iD_COMPETICION
		Return entity
	End Function
	
	#End Region 
	
	#Region "Primitive Properties"
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false), DataMemberAttribute()>  _
	Public Property ID_PATROCINADOR() As Integer
		Get
			Return Me._ID_PATROCINADOR
		End Get
		Set
			' First of four key columns. Changing any of them on an attached instance is rejected,
			' so pointing at another row needs a new instance.
			If (Me._ID_PATROCINADOR <> value) Then
				Me.ReportPropertyChanging("ID_PATROCINADOR")
				Me._ID_PATROCINADOR = StructuralObject.SetValidValue(value)
				Me.ReportPropertyChanged("ID_PATROCINADOR")
			End If
		End Set
	End Property
	Private _ID_PATROCINADOR As Integer
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false), DataMemberAttribute()>  _
	Public Property DS_TITULO() As String
		Get
			Return Me._DS_TITULO
		End Get
		Set
			' VB's <> treats Nothing and "" as equal. While the field is Nothing, assigning
			' Nothing or "" skips the setter entirely, so a Nothing argument to the factory raises
			' no exception and the field stays Nothing.
			If (Me._DS_TITULO <> value) Then
				Me.ReportPropertyChanging("DS_TITULO")
				Me._DS_TITULO = StructuralObject.SetValidValue(value, false)
				Me.ReportPropertyChanged("DS_TITULO")
			End If
		End Set
	End Property
	Private _DS_TITULO As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false), DataMemberAttribute()>  _
	Public Property DS_PATROCINADOR() As String
		Get
			Return Me._DS_PATROCINADOR
		End Get
		Set
			' The same Nothing and empty-string rule as DS_TITULO applies to this key.
			If (Me._DS_PATROCINADOR <> value) Then
				Me.ReportPropertyChanging("DS_PATROCINADOR")
				Me._DS_PATROCINADOR = StructuralObject.SetValidValue(value, false)
				Me.ReportPropertyChanged("DS_PATROCINADOR")
			End If
		End Set
	End Property
	Private _DS_PATROCINADOR As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false,IsNullable:=true), DataMemberAttribute()>  _
	Public Property OB_LOGOTIPO() As Byte()
		Get
			' Read through GetValidValue like PREMIO's binary column. It is nullable and not a
			' factory parameter.
			Return StructuralObject.GetValidValue(Me._OB_LOGOTIPO)
		End Get
		Set
			Me.ReportPropertyChanging("OB_LOGOTIPO")
			Me._OB_LOGOTIPO = StructuralObject.SetValidValue(value, true)
			Me.ReportPropertyChanged("OB_LOGOTIPO")
		End Set
	End Property
	Private _OB_LOGOTIPO As Byte()
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property DT_FECBAJA() As Nullable(Of Date)
		Get
			Return Me._DT_FECBAJA
		End Get
		Set
			Me.ReportPropertyChanging("DT_FECBAJA")
			' Unlike the key columns above, this and the following columns are not part of
			' identity, so they can change on an attached instance.
			Me._DT_FECBAJA = StructuralObject.SetValidValue(value)
			Me.ReportPropertyChanged("DT_FECBAJA")
		End Set
	End Property
	Private _DT_FECBAJA As Nullable(Of Date)
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property DS_USUALTA() As String
		Get
			Return Me._DS_USUALTA
		End Get
		Set
			Me.ReportPropertyChanging("DS_USUALTA")
			Me._DS_USUALTA = StructuralObject.SetValidValue(value, true)
			Me.ReportPropertyChanged("DS_USUALTA")
		End Set
	End Property
	Private _DS_USUALTA As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property DT_FECALTA() As Nullable(Of Date)
		Get
			Return Me._DT_FECALTA
		End Get
		Set
			Me.ReportPropertyChanging("DT_FECALTA")
			Me._DT_FECALTA = StructuralObject.SetValidValue(value)
			Me.ReportPropertyChanged("DT_FECALTA")
		End Set
	End Property
	Private _DT_FECALTA As Nullable(Of Date)
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property DS_USUMOD() As String
		Get
			Return Me._DS_USUMOD
		End Get
		Set
			Me.ReportPropertyChanging("DS_USUMOD")
			Me._DS_USUMOD = StructuralObject.SetValidValue(value, true)
			Me.ReportPropertyChanged("DS_USUMOD")
		End Set
	End Property
	Private _DS_USUMOD As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true), DataMemberAttribute()>  _
	Public Property DT_FECMOD() As Nullable(Of Date)
		Get
			Return Me._DT_FECMOD
		End Get
		Set
			Me.ReportPropertyChanging("DT_FECMOD")
			Me._DT_FECMOD = StructuralObject.SetValidValue(value)
			Me.ReportPropertyChanged("DT_FECMOD")
		End Set
	End Property
	Private _DT_FECMOD As Nullable(Of Date)
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false), DataMemberAttribute()>  _
	Public Property ID_COMPETICION() As Integer
		Get
			Return Me._ID_COMPETICION
		End Get
		Set
			' Fourth key column. Two rows that match on all four key values resolve to one tracked
			' instance in a context.
			If (Me._ID_COMPETICION <> value) Then
				Me.ReportPropertyChanging("ID_COMPETICION")
				Me._ID_COMPETICION = StructuralObject.SetValidValue(value)
				Me.ReportPropertyChanged("ID_COMPETICION")
			End If
		End Set
	End Property
	Private _ID_COMPETICION As Integer
	
	#End Region 
	
End Class

'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
<Serializable(),  _
 DataContractAttribute(IsReference:=true),  _
 EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="VW_PATROCINADORES_COMP")>  _
Public Class VW_PATROCINADORES_COMP
       Inherits EntityObject
	
	#Region "Factory Method"
	
	'''<summary>
   '''Create a new VW_PATROCINADORES_COMP object.
   '''</summary>
   '''<param name="dS_TITULO">Initial value of the DS_TITULO property.</param>
   '''<param name="iD_COMPETICION">Initial value of the ID_COMPETICION property.</param>
	Public Shared Function CreateVW_PATROCINADORES_COMP(ByVal dS_TITULO As String, ByVal iD_COMPETICION As Integer) As VW_PATROCINADORES_COMP
		' Both arguments are keys, so the entity carries nothing but its identity. Rows sharing a
		' title and competition ID map to a single tracked instance in a context.
		Dim entity As VW_PATROCINADORES_COMP = New VW_PATROCINADORES_COMP
		entity.DS_TITULO = dS_TITULO
		entity.ID_COMPETICION = iD_COMPETICION
		Return entity
	End Function
	
	#End Region 
	
	#Region "Primitive Properties"
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false), DataMemberAttribute()>  _
	Public Property DS_TITULO() As String
		Get
			Return Me._DS_TITULO
		End Get
		Set
			' On a new instance the field is Nothing, so a Nothing or "" title from the factory is
			' skipped by this guard. No exception is raised and the field remains Nothing.
			If (Me._DS_TITULO <> value) Then
				Me.ReportPropertyChanging("DS_TITULO")
				Me._DS_TITULO = StructuralObject.SetValidValue(value, false)
				Me.ReportPropertyChanged("DS_TITULO")
			End If
		End Set
	End Property
	Private _DS_TITULO As String
	
	'''<summary>
   '''No Metadata Documentation available.
   '''</summary>
	<EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false), DataMemberAttribute()>  _
	Public Property ID_COMPETICION() As Integer
		Get
			Return Me._ID_COMPETICION
		End Get
		Set
			' Guarded like the other keys. CreateVW_PATROCINADORES_COMP(t, 0) leaves the field at
			' its default 0 without notifications.
			If (Me._ID_COMPETICION <> value) Then
				Me.ReportPropertyChanging("ID_COMPETICION")
				Me._ID_COMPETICION = StructuralObject.SetValidValue(value)
				Me.ReportPropertyChanged("ID_COMPETICION")
			End If
		End Set
	End Property
	Private _ID_COMPETICION As Integer
	
	#End Region 
	
End Class
