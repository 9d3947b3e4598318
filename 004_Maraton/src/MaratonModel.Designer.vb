Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Data.EntityClient
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Runtime.Serialization

Public Class dbConnection
    Inherits ObjectContext
    
    Private _sysdiagrams As ObjectSet(Of sysdiagrams)
    Private _CENTRO As ObjectSet(Of CENTRO)
    Private _COMENTARIO As ObjectSet(Of COMENTARIO)
    Private _COMPETICION As ObjectSet(Of COMPETICION)
    Private _INSCRIPCION As ObjectSet(Of INSCRIPCION)
    Private _INSTALACION As ObjectSet(Of INSTALACION)
    Private _OFERTA As ObjectSet(Of OFERTA)
    Private _PATROCINADOR As ObjectSet(Of PATROCINADOR)
    Private _PATROCINADOR_COMPETICION As ObjectSet(Of PATROCINADOR_COMPETICION)
    Private _PREMIO As ObjectSet(Of PREMIO)
    Private _USUARIO As ObjectSet(Of USUARIO)

    #Region "Constructors"

    '''<summary>
    '''Initializes a new dbConnection object using the connection string found in the 'dbConnection' section of the application configuration file.
    '''</summary>
    Public Sub New()
        MyBase.New("name=dbConnection", "dbConnection")
        Me.ContextOptions.LazyLoadingEnabled = true
    End Sub

    '''<summary>
    '''Initializes a new dbConnection object.
    '''</summary>
    Public Sub New(ByVal connectionString As String)
        MyBase.New(connectionString, "dbConnection")
        Me.ContextOptions.LazyLoadingEnabled = true
    End Sub

    '''<summary>
    ''' Initialize a new dbConnection object.
    '''</summary>
    Public Sub New(ByVal connection As EntityConnection)
        MyBase.New(connection, "dbConnection")
        Me.ContextOptions.LazyLoadingEnabled = true
    End Sub

    #End Region

    '''<summary>
    '''There are no comments for sysdiagrams in the schema.
    '''</summary>
    Public ReadOnly Property sysdiagrams() As ObjectSet(Of sysdiagrams)
	Get
	    If (Me._sysdiagrams Is Nothing) Then
		Me._sysdiagrams = MyBase.CreateObjectSet(Of sysdiagrams)("sysdiagrams")
	    End If
	    Return Me._sysdiagrams
	End Get
    End Property

    '''<summary>
    '''There are no comments for CENTRO in the schema.
    '''</summary>
    Public ReadOnly Property CENTRO() As ObjectSet(Of CENTRO)
	Get
	    If (Me._CENTRO Is Nothing) Then
		Me._CENTRO = MyBase.CreateObjectSet(Of CENTRO)("CENTRO")
	    End If
	    Return Me._CENTRO
	End Get
    End Property

    '''<summary>
    '''There are no comments for COMENTARIO in the schema.
    '''</summary>
    Public ReadOnly Property COMENTARIO() As ObjectSet(Of COMENTARIO)
	Get
	    If (Me._COMENTARIO Is Nothing) Then
		Me._COMENTARIO = MyBase.CreateObjectSet(Of COMENTARIO)("COMENTARIO")
	    End If
	    Return Me._COMENTARIO
	End Get
    End Property

    '''<summary>
    '''There are no comments for COMPETICION in the schema.
    '''</summary>
    Public ReadOnly Property COMPETICION() As ObjectSet(Of COMPETICION)
	Get
	    If (Me._COMPETICION Is Nothing) Then
		Me._COMPETICION = MyBase.CreateObjectSet(Of COMPETICION)("COMPETICION")
	    End If
	    Return Me._COMPETICION
	End Get
    End Property

    '''<summary>
    '''There are no comments for INSCRIPCION in the schema.
    '''</summary>
    Public ReadOnly Property INSCRIPCION() As ObjectSet(Of INSCRIPCION)
	Get
	    If (Me._INSCRIPCION Is Nothing) Then
		Me._INSCRIPCION = MyBase.CreateObjectSet(Of INSCRIPCION)("INSCRIPCION")
	    End If
	    Return Me._INSCRIPCION
	End Get
    End Property

    '''<summary>
    '''There are no comments for INSTALACION in the schema.
    '''</summary>
    Public ReadOnly Property INSTALACION() As ObjectSet(Of INSTALACION)
	Get
	    If (Me._INSTALACION Is Nothing) Then
		Me._INSTALACION = MyBase.CreateObjectSet(Of INSTALACION)("INSTALACION")
	    End If
	    Return Me._INSTALACION
	End Get
    End Property

    '''<summary>
    '''There are no comments for OFERTA in the schema.
    '''</summary>
    Public ReadOnly Property OFERTA() As ObjectSet(Of OFERTA)
	Get
	    If (Me._OFERTA Is Nothing) Then
		Me._OFERTA = MyBase.CreateObjectSet(Of OFERTA)("OFERTA")
	    End If
	    Return Me._OFERTA
	End Get
    End Property

    '''<summary>
    '''There are no comments for PATROCINADOR in the schema.
    '''</summary>
    Public ReadOnly Property PATROCINADOR() As ObjectSet(Of PATROCINADOR)
	Get
	    If (Me._PATROCINADOR Is Nothing) Then
		Me._PATROCINADOR = MyBase.CreateObjectSet(Of PATROCINADOR)("PATROCINADOR")
	    End If
	    Return Me._PATROCINADOR
	End Get
    End Property

    '''<summary>
    '''There are no comments for PATROCINADOR_COMPETICION in the schema.
    '''</summary>
    Public ReadOnly Property PATROCINADOR_COMPETICION() As ObjectSet(Of PATROCINADOR_COMPETICION)
	Get
	    If (Me._PATROCINADOR_COMPETICION Is Nothing) Then
		Me._PATROCINADOR_COMPETICION = MyBase.CreateObjectSet(Of PATROCINADOR_COMPETICION)("PATROCINADOR_COMPETICION")
	    End If
	    Return Me._PATROCINADOR_COMPETICION
	End Get
    End Property

    '''<summary>
    '''There are no comments for PREMIO in the schema.
    '''</summary>
    Public ReadOnly Property PREMIO() As ObjectSet(Of PREMIO)
	Get
	    If (Me._PREMIO Is Nothing) Then
		Me._PREMIO = MyBase.CreateObjectSet(Of PREMIO)("PREMIO")
	    End If
	    Return Me._PREMIO
	End Get
    End Property

    '''<summary>
    '''There are no comments for USUARIO in the schema.
    '''</summary>
    Public ReadOnly Property USUARIO() As ObjectSet(Of USUARIO)
	Get
	    If (Me._USUARIO Is Nothing) Then
		Me._USUARIO = MyBase.CreateObjectSet(Of USUARIO)("USUARIO")
	    End If
	    Return Me._USUARIO
	End Get
    End Property

    '''<summary>
    '''There are no comments for sysdiagrams in the schema.
    '''</summary>
    Public Sub AddTosysdiagrams(ByVal sysdiagrams As sysdiagrams)
	MyBase.AddObject("sysdiagrams", sysdiagrams)
    End Sub

    '''<summary>
    '''There are no comments for CENTRO in the schema.
    '''</summary>
    Public Sub AddToCENTRO(ByVal cENTRO As CENTRO)
	MyBase.AddObject("CENTRO", cENTRO)
    End Sub

    '''<summary>
    '''There are no comments for COMENTARIO in the schema.
    '''</summary>
    Public Sub AddToCOMENTARIO(ByVal cOMENTARIO As COMENTARIO)
	MyBase.AddObject("COMENTARIO", cOMENTARIO)
    End Sub

    '''<summary>
    '''There are no comments for COMPETICION in the schema.
    '''</summary>
    Public Sub AddToCOMPETICION(ByVal cOMPETICION As COMPETICION)
	MyBase.AddObject("COMPETICION", cOMPETICION)
    End Sub

    '''<summary>
    '''There are no comments for INSCRIPCION in the schema.
    '''</summary>
    Public Sub AddToINSCRIPCION(ByVal iNSCRIPCION As INSCRIPCION)
	MyBase.AddObject("INSCRIPCION", iNSCRIPCION)
    End Sub

    '''<summary>
    '''There are no comments for INSTALACION in the schema.
    '''</summary>
    Public Sub AddToINSTALACION(ByVal iNSTALACION As INSTALACION)
	MyBase.AddObject("INSTALACION", iNSTALACION)
    End Sub

    '''<summary>
    '''There are no comments for OFERTA in the schema.
    '''</summary>
    Public Sub AddToOFERTA(ByVal oFERTA As OFERTA)
	MyBase.AddObject("OFERTA", oFERTA)
    End Sub

    '''<summary>
    '''There are no comments for PATROCINADOR in the schema.
    '''</summary>
    Public Sub AddToPATROCINADOR(ByVal pATROCINADOR As PATROCINADOR)
	MyBase.AddObject("PATROCINADOR", pATROCINADOR)
    End Sub

    '''<summary>
    '''There are no comments for PATROCINADOR_COMPETICION in the schema.
    '''</summary>
    Public Sub AddToPATROCINADOR_COMPETICION(ByVal pATROCINADOR_COMPETICION As PATROCINADOR_COMPETICION)
	MyBase.AddObject("PATROCINADOR_COMPETICION", pATROCINADOR_COMPETICION)
    End Sub

    '''<summary>
    '''There are no comments for PREMIO in the schema.
    '''</summary>
    Public Sub AddToPREMIO(ByVal pREMIO As PREMIO)
	MyBase.AddObject("PREMIO", pREMIO)
    End Sub

    '''<summary>
    '''There are no comments for USUARIO in the schema.
    '''</summary>
    Public Sub AddToUSUARIO(ByVal uSUARIO As USUARIO)
	MyBase.AddObject("USUARIO", uSUARIO)
    End Sub

End Class

#Region "Entities"

'''<summary>
'''No Metadata Documentation available.
'''</summary>
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="CENTRO"), _
 Serializable(), _
 DataContractAttribute(IsReference:=true)> _
Public Class CENTRO
    Inherits EntityObject

    #Region "Factory Method"

    '''<summary>
    '''Create a new CENTRO object.
    '''</summary>
    Public Shared Function CreateCENTRO(ByVal iD_CENTRO As Global.System.Int32, ByVal dS_TITULO As Global.System.String, ByVal dS_CENTRO As Global.System.String, ByVal dS_DIRECCION As Global.System.String, ByVal dS_TELEFONO As Global.System.String, ByVal dS_EMAIL As Global.System.String) As CENTRO
        Dim cENTRO As New CENTRO()
        cENTRO.ID_CENTRO = iD_CENTRO
        cENTRO.DS_TITULO = dS_TITULO
        cENTRO.DS_CENTRO = dS_CENTRO
        cENTRO.DS_DIRECCION = dS_DIRECCION
        cENTRO.DS_TELEFONO = dS_TELEFONO
        cENTRO.DS_EMAIL = dS_EMAIL
        Return cENTRO
    End Function

    #End Region

    #Region "Primitive Properties"

    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=true, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property ID_CENTRO() As Integer
	Get
	    Return _ID_CENTRO
	End Get
	Set
	    If (_ID_CENTRO <> value) Then
		ReportPropertyChanging("ID_CENTRO")
		_ID_CENTRO = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
		ReportPropertyChanged("ID_CENTRO")
	    End If
	End Set
    End Property
    Private _ID_CENTRO As Integer

    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property DS_TITULO() As String
	Get
	    Return _DS_TITULO
	End Get
	Set
	    ReportPropertyChanging("DS_TITULO")
	    _DS_TITULO = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false)
	    ReportPropertyChanged("DS_TITULO")
	End Set
    End Property
    Private _DS_TITULO As String

    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property DS_CENTRO() As String
	Get
	    Return _DS_CENTRO
	End Get
	Set
	    ReportPropertyChanging("DS_CENTRO")
	    _DS_CENTRO = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false)
	    ReportPropertyChanged("DS_CENTRO")
	End Set
    End Property
    Private _DS_CENTRO As String

    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property DS_DIRECCION() As String
	Get
	    Return _DS_DIRECCION
	End Get
	Set
	    ReportPropertyChanging("DS_DIRECCION")
	    _DS_DIRECCION = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false)
	    ReportPropertyChanged("DS_DIRECCION")
	End Set
    End Property
    Private _DS_DIRECCION As String

    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property DS_TELEFONO() As String
	Get
	    Return _DS_TELEFONO
	End Get
	Set
	    ReportPropertyChanging("DS_TELEFONO")
	    _DS_TELEFONO = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false)
	    ReportPropertyChanged("DS_TELEFONO")
	End Set
    End Property
    Private _DS_TELEFONO As String

    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=false), _
     DataMemberAttribute()> _
    Public Property DS_EMAIL() As String
	Get
	    Return _DS_EMAIL
	End Get
	Set
	    ReportPropertyChanging("DS_EMAIL")
	    _DS_EMAIL = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, false)
	    ReportPropertyChanged("DS_EMAIL")
	End Set
    End Property
    Private _DS_EMAIL As String

    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true), _
     DataMemberAttribute()> _
    Public Property OB_UBICACION() As Global.System.Byte()
	Get
	    Return StructuralObject.GetValidValue(_OB_UBICACION)
	End Get
	Set
	    ReportPropertyChanging("OB_UBICACION")
	    _OB_UBICACION = StructuralObject.SetValidValue(value, true)
	    ReportPropertyChanged("OB_UBICACION")
	End Set
    End Property
    Private _OB_UBICACION As Global.System.Byte()

    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true), _
     DataMemberAttribute()> _
    Public Property DT_FECBAJA() As Global.System.Nullable(Of Global.System.DateTime)
	Get
	    Return _DT_FECBAJA
	End Get
	Set
	    ReportPropertyChanging("DT_FECBAJA")
	    _DT_FECBAJA = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
	    ReportPropertyChanged("DT_FECBAJA")
	End Set
    End Property
    Private _DT_FECBAJA As Global.System.Nullable(Of Global.System.DateTime)

    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true), _
     DataMemberAttribute()> _
    Public Property DS_USUALTA() As String
	Get
	    Return _DS_USUALTA
	End Get
	Set
	    ReportPropertyChanging("DS_USUALTA")
	    _DS_USUALTA = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true)
	    ReportPropertyChanged("DS_USUALTA")
	End Set
    End Property
    Private _DS_USUALTA As String

    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true), _
     DataMemberAttribute()> _
    Public Property DT_FECALTA() As Global.System.Nullable(Of Global.System.DateTime)
	Get
	    Return _DT_FECALTA
	End Get
	Set
	    ReportPropertyChanging("DT_FECALTA")
	    _DT_FECALTA = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
	    ReportPropertyChanged("DT_FECALTA")
	End Set
    End Property
    Private _DT_FECALTA As Global.System.Nullable(Of Global.System.DateTime)

    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true), _
     DataMemberAttribute()> _
    Public Property DS_USUMOD() As String
	Get
	    Return _DS_USUMOD
	End Get
	Set
	    ReportPropertyChanging("DS_USUMOD")
	    _DS_USUMOD = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true)
	    ReportPropertyChanged("DS_USUMOD")
	End Set
    End Property
    Private _DS_USUMOD As String

    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true), _
     DataMemberAttribute()> _
    Public Property DT_FECMOD() As Global.System.Nullable(Of Global.System.DateTime)
	Get
	    Return _DT_FECMOD
	End Get
	Set
	    ReportPropertyChanging("DT_FECMOD")
	    _DT_FECMOD = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value)
	    ReportPropertyChanged("DT_FECMOD")
	End Set
    End Property
    Private _DT_FECMOD As Global.System.Nullable(Of Global.System.DateTime)

    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true), _
     DataMemberAttribute()> _
    Public Property GO_LATITUD() As String
	Get
	    Return _GO_LATITUD
	End Get
	Set
	    ReportPropertyChanging("GO_LATITUD")
	    _GO_LATITUD = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true)
	    ReportPropertyChanged("GO_LATITUD")
	End Set
    End Property
    Private _GO_LATITUD As String

    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true), _
     DataMemberAttribute()> _
    Public Property GO_LONGITUD() As String
	Get
	    Return _GO_LONGITUD
	End Get
	Set
	    ReportPropertyChanging("GO_LONGITUD")
	    _GO_LONGITUD = Global.System.Data.Objects.DataClasses.StructuralObject.SetValidValue(value, true)
	    ReportPropertyChanged("GO_LONGITUD")
	End Set
    End Property
    Private _GO_LONGITUD As String

    #End Region

    #Region "Navigation Properties"

    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_INSTALACION_CENTRO", "INSTALACION")> _
    Public Property INSTALACION() As EntityCollection(Of INSTALACION)
	Get
	    Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of INSTALACION)("MaratonModel.FK_INSTALACION_CENTRO", "INSTALACION")
	End Get
	Set
	    If (Not value Is Nothing) Then
		CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of INSTALACION)("MaratonModel.FK_INSTALACION_CENTRO", "INSTALACION", value)
	    End If
	End Set
    End Property

    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_OFERTA_CENTRO", "OFERTA")> _
    Public Property OFERTA() As EntityCollection(Of OFERTA)
	Get
	    Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of OFERTA)("MaratonModel.FK_OFERTA_CENTRO", "OFERTA")
	End Get
	Set
	    If (Not value Is Nothing) Then
		CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of OFERTA)("MaratonModel.FK_OFERTA_CENTRO", "OFERTA", value)
	    End If
	End Set
    End Property

    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_USUARIO_CENTRO", "USUARIO")> _
    Public Property USUARIO() As EntityCollection(Of USUARIO)
	Get
	    Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of USUARIO)("MaratonModel.FK_USUARIO_CENTRO", "USUARIO")
	End Get
	Set
	    If (Not value Is Nothing) Then
		CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of USUARIO)("MaratonModel.FK_USUARIO_CENTRO", "USUARIO", value)
	    End If
	End Set
    End Property

    #End Region

End Class

#End Region
