Option Strict Off
Option Explicit On

Imports System
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Data.EntityClient
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Runtime.Serialization

<Assembly: EdmSchemaAttribute()>
#Region "Contexts"

#End Region

#Region "Entities"
    ''' <summary>
    ''' No Metadoc Comments
    ''' </summary>
    <EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="PREMIO")> _
    <Serializable()> _
    <DataContractAttribute(IsReference:=True)> _
    Public Class PREMIO
        Inherits EntityObject
        #Region "Factory Method"
    
        ''' <summary>
        ''' Create a new PREMIO object.
        ''' </summary>
        ''' <param name="iD_PREMIO">Initial value of the ID_PREMIO property.</param>
        ''' <param name="dS_TITULO">Initial value of the DS_TITULO property.</param>
        ''' <param name="dS_PREMIO">Initial value of the DS_PREMIO property.</param>
        ''' <param name="dT_FECHA">Initial value of the DT_FECHA property.</param>
        Public Shared Function CreatePREMIO(ByVal iD_PREMIO As Global.System.Int32, ByVal dS_TITULO As Global.System.String, ByVal dS_PREMIO As Global.System.String, ByVal dT_FECHA As Global.System.DateTime) As PREMIO
            Dim newPremio As New PREMIO
            newPremio.ID_PREMIO = iD_PREMIO
            newPremio.DS_TITULO = dS_TITULO
            newPremio.DS_PREMIO = dS_PREMIO
            newPremio.DT_FECHA = dT_FECHA
            Return newPremio
        End Function

        #End Region

        #Region "Primitive Properties"
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property ID_PREMIO() As Global.System.Int32
            Get
                Return Me._ID_PREMIO
            End Get
            Set(ByVal value As Global.System.Int32)
                If Me._ID_PREMIO <> value Then
                    Me.ReportPropertyChanging("ID_PREMIO")
                    Me._ID_PREMIO = StructuralObject.SetValidValue(value)
                    Me.ReportPropertyChanged("ID_PREMIO")
                End If
            End Set
        End Property
        Private _ID_PREMIO As Global.System.Int32
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property DS_TITULO() As Global.System.String
            Get
                Return Me._DS_TITULO
            End Get
            Set(ByVal value As Global.System.String)
                Me.ReportPropertyChanging("DS_TITULO")
                Me._DS_TITULO = StructuralObject.SetValidValue(value, False)
                Me.ReportPropertyChanged("DS_TITULO")
            End Set
        End Property
        Private _DS_TITULO As Global.System.String
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property DS_PREMIO() As Global.System.String
            Get
                Return Me._DS_PREMIO
            End Get
            Set(ByVal value As Global.System.String)
                Me.ReportPropertyChanging("DS_PREMIO")
                Me._DS_PREMIO = StructuralObject.SetValidValue(value, False)
                Me.ReportPropertyChanged("DS_PREMIO")
            End Set
        End Property
        Private _DS_PREMIO As Global.System.String
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), _
         DataMemberAttribute()> _
        Public Property OB_PREMIO() As Global.System.Byte()
            Get
                Return StructuralObject.GetValidValue(Me._OB_PREMIO)
            End Get
            Set(ByVal value As Global.System.Byte())
                Me.ReportPropertyChanging("OB_PREMIO")
                Me._OB_PREMIO = StructuralObject.SetValidValue(value, True)
                Me.ReportPropertyChanged("OB_PREMIO")
            End Set
        End Property
        Private _OB_PREMIO As Global.System.Byte()
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property DT_FECHA() As Global.System.DateTime
            Get
                Return Me._DT_FECHA
            End Get
            Set(ByVal value As Global.System.DateTime)
                Me.ReportPropertyChanging("DT_FECHA")
                Me._DT_FECHA = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("DT_FECHA")
            End Set
        End Property
        Private _DT_FECHA As Global.System.DateTime
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), _
         DataMemberAttribute()> _
        Public Property DS_USUALTA() As Global.System.String
            Get
                Return Me._DS_USUALTA
            End Get
            Set(ByVal value As Global.System.String)
                Me.ReportPropertyChanging("DS_USUALTA")
                Me._DS_USUALTA = StructuralObject.SetValidValue(value, True)
                Me.ReportPropertyChanged("DS_USUALTA")
            End Set
        End Property
        Private _DS_USUALTA As Global.System.String
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), _
         DataMemberAttribute()> _
        Public Property DT_FECALTA() As Global.System.Nullable(Of Global.System.DateTime)
            Get
                Return Me._DT_FECALTA
            End Get
            Set(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
                Me.ReportPropertyChanging("DT_FECALTA")
                Me._DT_FECALTA = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("DT_FECALTA")
            End Set
        End Property
        Private _DT_FECALTA As Global.System.Nullable(Of Global.System.DateTime)
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), _
         DataMemberAttribute()> _
        Public Property DS_USUMOD() As Global.System.String
            Get
                Return Me._DS_USUMOD
            End Get
            Set(ByVal value As Global.System.String)
                Me.ReportPropertyChanging("DS_USUMOD")
                Me._DS_USUMOD = StructuralObject.SetValidValue(value, True)
                Me.ReportPropertyChanged("DS_USUMOD")
            End Set
        End Property
        Private _DS_USUMOD As Global.System.String
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), _
         DataMemberAttribute()> _
        Public Property DT_FECMOD() As Global.System.Nullable(Of Global.System.DateTime)
            Get
                Return Me._DT_FECMOD
            End Get
            Set(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
                Me.ReportPropertyChanging("DT_FECMOD")
                Me._DT_FECMOD = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("DT_FECMOD")
            End Set
        End Property
        Private _DT_FECMOD As Global.System.Nullable(Of Global.System.DateTime)

        #End Region

    End Class

    ''' <summary>
    ''' No Metadoc Comments
    ''' </summary>
    <EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="sysdiagrams")> _
    <Serializable()> _
    <DataContractAttribute(IsReference:=True)> _
    Public Class sysdiagrams
        Inherits EntityObject
        #Region "Factory Method"
    
        ''' <summary>
        ''' Create a new sysdiagrams object.
        ''' </summary>
        ''' <param name="name">Initial value of the name property.</param>
        ''' <param name="principal_id">Initial value of the principal_id property.</param>
        ''' <param name="diagram_id">Initial value of the diagram_id property.</param>
        Public Shared Function Createsysdiagrams(ByVal name As Global.System.String, ByVal principal_id As Global.System.Int32, ByVal diagram_id As Global.System.Int32) As sysdiagrams
            Dim sysdiagram As New sysdiagrams
            sysdiagram.name = name
            sysdiagram.principal_id = principal_id
            sysdiagram.diagram_id = diagram_id
            Return sysdiagram
        End Function

        #End Region

        #Region "Primitive Properties"
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property name() As Global.System.String
            Get
                Return Me._name
            End Get
            Set(ByVal value As Global.System.String)
                Me.ReportPropertyChanging("name")
                Me._name = StructuralObject.SetValidValue(value, False)
                Me.ReportPropertyChanged("name")
            End Set
        End Property
        Private _name As Global.System.String
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property principal_id() As Global.System.Int32
            Get
                Return Me._principal_id
            End Get
            Set(ByVal value As Global.System.Int32)
                Me.ReportPropertyChanging("principal_id")
                Me._principal_id = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("principal_id")
            End Set
        End Property
        Private _principal_id As Global.System.Int32
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property diagram_id() As Global.System.Int32
            Get
                Return Me._diagram_id
            End Get
            Set(ByVal value As Global.System.Int32)
                If Me._diagram_id <> value Then
                    Me.ReportPropertyChanging("diagram_id")
                    Me._diagram_id = StructuralObject.SetValidValue(value)
                    Me.ReportPropertyChanged("diagram_id")
                End If
            End Set
        End Property
        Private _diagram_id As Global.System.Int32
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), _
         DataMemberAttribute()> _
        Public Property version() As Global.System.Nullable(Of Global.System.Int32)
            Get
                Return Me._version
            End Get
            Set(ByVal value As Global.System.Nullable(Of Global.System.Int32))
                Me.ReportPropertyChanging("version")
                Me._version = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("version")
            End Set
        End Property
        Private _version As Global.System.Nullable(Of Global.System.Int32)
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), _
         DataMemberAttribute()> _
        Public Property definition() As Global.System.Byte()
            Get
                Return StructuralObject.GetValidValue(Me._definition)
            End Get
            Set(ByVal value As Global.System.Byte())
                Me.ReportPropertyChanging("definition")
                Me._definition = StructuralObject.SetValidValue(value, True)
                Me.ReportPropertyChanged("definition")
            End Set
        End Property
        Private _definition As Global.System.Byte()

        #End Region

    End Class

    ''' <summary>
    ''' No Metadoc Comments
    ''' </summary>
    <EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="USUARIO")> _
   <Serializable()> _
   <DataContractAttribute(IsReference:=True)> _
    Public Class USUARIO
        Inherits EntityObject
        #Region "Factory Method"

        ''' <summary>
        ''' Create a new USUARIO object.
        ''' </summary>
        ''' <param name="iD_USUARIO">Initial value of the ID_USUARIO property.</param>
        ''' <param name="dS_NOMBRE">Initial value of the DS_NOMBRE property.</param>
        ''' <param name="dS_APELLIDO1">Initial value of the DS_APELLIDO1 property.</param>
        ''' <param name="dS_APELLIDO2">Initial value of the DS_APELLIDO2 property.</param>
        ''' <param name="dS_LOGIN">Initial value of the DS_LOGIN property.</param>
        ''' <param name="dS_PASSWORD">Initial value of the DS_PASSWORD property.</param>
        ''' <param name="eN_EDAD">Initial value of the EN_EDAD property.</param>
        ''' <param name="cH_SEXO">Initial value of the CH_SEXO property.</param>
        ''' <param name="dS_EMAIL">Initial value of the DS_EMAIL property.</param>
        Public Shared Function CreateUSUARIO(ByVal iD_USUARIO As Global.System.Int32, ByVal dS_NOMBRE As Global.System.String, ByVal dS_APELLIDO1 As Global.System.String, ByVal dS_APELLIDO2 As Global.System.String, ByVal dS_LOGIN As Global.System.String, ByVal dS_PASSWORD As Global.System.String, ByVal eN_EDAD As Global.System.Int32, ByVal cH_SEXO As Global.System.String, ByVal dS_EMAIL As Global.System.String) As USUARIO
            Dim newUsuario As New USUARIO
            newUsuario.ID_USUARIO = iD_USUARIO
            newUsuario.DS_NOMBRE = dS_NOMBRE
            newUsuario.DS_APELLIDO1 = dS_APELLIDO1
            newUsuario.DS_APELLIDO2 = dS_APELLIDO2
            newUsuario.DS_LOGIN = dS_LOGIN
            newUsuario.DS_PASSWORD = dS_PASSWORD
            newUsuario.EN_EDAD = eN_EDAD
            newUsuario.CH_SEXO = cH_SEXO
            newUsuario.DS_EMAIL = dS_EMAIL
            Return newUsuario
        End Function

        #End Region

        #Region "Primitive Properties"
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property ID_USUARIO() As Global.System.Int32
            Get
                Return Me._ID_USUARIO
            End Get
            Set(ByVal value As Global.System.Int32)
                If Me._ID_USUARIO <> value Then
                    Me.ReportPropertyChanging("ID_USUARIO")
                    Me._ID_USUARIO = StructuralObject.SetValidValue(value)
                    Me.ReportPropertyChanged("ID_USUARIO")
                End If
            End Set
        End Property
        Private _ID_USUARIO As Global.System.Int32

        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property DS_NOMBRE() As Global.System.String
            Get
                Return Me._DS_NOMBRE
            End Get
            Set(ByVal value As Global.System.String)
                Me.ReportPropertyChanging("DS_NOMBRE")
                Me._DS_NOMBRE = StructuralObject.SetValidValue(value, False)
                Me.ReportPropertyChanged("DS_NOMBRE")
            End Set
        End Property
        Private _DS_NOMBRE As Global.System.String

        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property DS_APELLIDO1() As Global.System.String
            Get
                Return Me._DS_APELLIDO1
            End Get
            Set(ByVal value As Global.System.String)
                Me.ReportPropertyChanging("DS_APELLIDO1")
                Me._DS_APELLIDO1 = StructuralObject.SetValidValue(value, False)
                Me.ReportPropertyChanged("DS_APELLIDO1")
            End Set
        End Property
        Private _DS_APELLIDO1 As Global.System.String

        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property DS_APELLIDO2() As Global.System.String
            Get
                Return Me._DS_APELLIDO2
            End Get
            Set(ByVal value As Global.System.String)
                Me.ReportPropertyChanging("DS_APELLIDO2")
                Me._DS_APELLIDO2 = StructuralObject.SetValidValue(value, False)
                Me.ReportPropertyChanged("DS_APELLIDO2")
            End Set
        End Property
        Private _DS_APELLIDO2 As Global.System.String

        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property DS_LOGIN() As Global.System.String
            Get
                Return Me._DS_LOGIN
            End Get
            Set(ByVal value As Global.System.String)
                Me.ReportPropertyChanging("DS_LOGIN")
                Me._DS_LOGIN = StructuralObject.SetValidValue(value, False)
                Me.ReportPropertyChanged("DS_LOGIN")
            End Set
        End Property
        Private _DS_LOGIN As Global.System.String

        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property DS_PASSWORD() As Global.System.String
            Get
                Return Me._DS_PASSWORD
            End Get
            Set(ByVal value As Global.System.String)
                Me.ReportPropertyChanging("DS_PASSWORD")
                Me._DS_PASSWORD = StructuralObject.SetValidValue(value, False)
                Me.ReportPropertyChanged("DS_PASSWORD")
            End Set
        End Property
        Private _DS_PASSWORD As Global.System.String

        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property EN_EDAD() As Global.System.Int32
            Get
                Return Me._EN_EDAD
            End Get
            Set(ByVal value As Global.System.Int32)
                Me.ReportPropertyChanging("EN_EDAD")
                Me._EN_EDAD = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("EN_EDAD")
            End Set
        End Property
        Private _EN_EDAD As Global.System.Int32

        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property CH_SEXO() As Global.System.String
            Get
                Return Me._CH_SEXO
            End Get
            Set(ByVal value As Global.System.String)
                Me.ReportPropertyChanging("CH_SEXO")
                Me._CH_SEXO = StructuralObject.SetValidValue(value, False)
                Me.ReportPropertyChanged("CH_SEXO")
            End Set
        End Property
        Private _CH_SEXO As Global.System.String

        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property DS_EMAIL() As Global.System.String
            Get
                Return Me._DS_EMAIL
            End Get
            Set(ByVal value As Global.System.String)
                Me.ReportPropertyChanging("DS_EMAIL")
                Me._DS_EMAIL = StructuralObject.SetValidValue(value, False)
                Me.ReportPropertyChanged("DS_EMAIL")
            End Set
        End Property
        Private _DS_EMAIL As Global.System.String

        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), _
         DataMemberAttribute()> _
        Public Property DT_FECBAJA() As Global.System.Nullable(Of Global.System.DateTime)
            Get
                Return Me._DT_FECBAJA
            End Get
            Set(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
                Me.ReportPropertyChanging("DT_FECBAJA")
                Me._DT_FECBAJA = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("DT_FECBAJA")
            End Set
        End Property
        Private _DT_FECBAJA As Global.System.Nullable(Of Global.System.DateTime)

        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), _
         DataMemberAttribute()> _
        Public Property DS_USUALTA() As Global.System.String
            Get
                Return Me._DS_USUALTA
            End Get
            Set(ByVal value As Global.System.String)
                Me.ReportPropertyChanging("DS_USUALTA")
                Me._DS_USUALTA = StructuralObject.SetValidValue(value, True)
                Me.ReportPropertyChanged("DS_USUALTA")
            End Set
        End Property
        Private _DS_USUALTA As Global.System.String

        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), _
         DataMemberAttribute()> _
        Public Property DT_FECALTA() As Global.System.Nullable(Of Global.System.DateTime)
            Get
                Return Me._DT_FECALTA
            End Get
            Set(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
                Me.ReportPropertyChanging("DT_FECALTA")
                Me._DT_FECALTA = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("DT_FECALTA")
            End Set
        End Property
        Private _DT_FECALTA As Global.System.Nullable(Of Global.System.DateTime)

        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), _
         DataMemberAttribute()> _
        Public Property DS_USUMOD() As Global.System.String
            Get
                Return Me._DS_USUMOD
            End Get
            Set(ByVal value As Global.System.String)
                Me.ReportPropertyChanging("DS_USUMOD")
                Me._DS_USUMOD = StructuralObject.SetValidValue(value, True)
                Me.ReportPropertyChanged("DS_USUMOD")
            End Set
        End Property
        Private _DS_USUMOD As Global.System.String

        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), _
         DataMemberAttribute()> _
        Public Property DT_FECMOD() As Global.System.Nullable(Of Global.System.DateTime)
            Get
                Return Me._DT_FECMOD
            End Get
            Set(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
                Me.ReportPropertyChanging("DT_FECMOD")
                Me._DT_FECMOD = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("DT_FECMOD")
            End Set
        End Property
        Private _DT_FECMOD As Global.System.Nullable(Of Global.System.DateTime)
        #End Region

        #Region "Navigation Properties"
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <XmlIgnoreAttribute(), _
        SoapIgnoreAttribute(), _
        EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_USUARIO_CENTRO", "CENTRO"), _
        DataMemberAttribute()> _
        Public Property CENTRO() As CENTRO
            Get
                Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_USUARIO_CENTRO", "CENTRO").Value
            End Get
            Set(ByVal value As CENTRO)
                CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_USUARIO_CENTRO", "CENTRO").Value = value
            End Set
        End Property
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <BrowsableAttribute(False), _
        DataMemberAttribute()> _
        Public Property CENTROReference() As EntityReference(Of CENTRO)
            Get
                Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_USUARIO_CENTRO", "CENTRO")
            End Get
            Set(ByVal value As EntityReference(Of CENTRO))
                If Not value Is Nothing Then
                    CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of CENTRO)("MaratonModel.FK_USUARIO_CENTRO", "CENTRO", value)
                End If
            End Set
        End Property
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <XmlIgnoreAttribute(), _
        SoapIgnoreAttribute(), _
        EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_COMENTARIO_USUARIO", "COMENTARIO"), _
        DataMemberAttribute()> _
        Public Property COMENTARIO() As EntityCollection(Of COMENTARIO)
            Get
                Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of COMENTARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "COMENTARIO")
            End Get
            Set(ByVal value As EntityCollection(Of COMENTARIO))
                If Not value Is Nothing Then
                    CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of COMENTARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "COMENTARIO", value)
                End If
            End Set
        End Property
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <XmlIgnoreAttribute(), _
        SoapIgnoreAttribute(), _
        EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_INSCRIPCION_USUARIO", "INSCRIPCION"), _
        DataMemberAttribute()> _
        Public Property INSCRIPCION() As EntityCollection(Of INSCRIPCION)
            Get
                Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of INSCRIPCION)("MaratonModel.FK_INSCRIPCION_USUARIO", "INSCRIPCION")
            End Get
            Set(ByVal value As EntityCollection(Of INSCRIPCION))
                If Not value Is Nothing Then
                    CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of INSCRIPCION)("MaratonModel.FK_INSCRIPCION_USUARIO", "INSCRIPCION", value)
                End If
            End Set
        End Property
        #End Region
    End Class
#End Region
