Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Data.EntityClient
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

'''<summary>
''' No Metadata Documentation available.
'''</summary>
<Serializable(),  _
 DataContract(IsReference:=true),  _
 EdmEntityType(NamespaceName:="MaratonModel", Name:="INSTALACION")>  _
Public Class INSTALACION
    Inherits EntityObject
    #Region "Factory Method"
    
    '''<summary>
    ''' Create a new INSTALACION object.
    '''</summary>
    Public Shared Function CreateINSTALACION(iD_INSTALACION As Integer, dS_TITULO As String, dS_INSTALACION As String) As INSTALACION
        Dim newInstalacion As INSTALACION = New INSTALACION
        newInstalacion.ID_INSTALACION = iD_INSTALACION
        newInstalacion.DS_TITULO = dS_TITULO
        newInstalacion.DS_INSTALACION = dS_INSTALACION
        Return newInstalacion
    End Function
    
    #End Region
    #Region "Primitive Properties"
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMember()>  _
    Public Property ID_INSTALACION() As Integer
        Get
            Return _ID_INSTALACION
        End Get
        Set
            If (_ID_INSTALACION <> value) Then
                ReportPropertyChanging("ID_INSTALACION")
                _ID_INSTALACION = StructuralObject.SetValidValue(value)
                ReportPropertyChanged("ID_INSTALACION")
            End If
        End Set
    End Property
    Private _ID_INSTALACION As Integer
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMember()>  _
    Public Property DS_TITULO() As String
        Get
            Return _DS_TITULO
        End Get
        Set
            ReportPropertyChanging("DS_TITULO")
            _DS_TITULO = StructuralObject.SetValidValue(value, false)
            ReportPropertyChanged("DS_TITULO")
        End Set
    End Property
    Private _DS_TITULO As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMember()>  _
    Public Property DS_INSTALACION() As String
        Get
            Return _DS_INSTALACION
        End Get
        Set
            ReportPropertyChanging("DS_INSTALACION")
            _DS_INSTALACION = StructuralObject.SetValidValue(value, false)
            ReportPropertyChanged("DS_INSTALACION")
        End Set
    End Property
    Private _DS_INSTALACION As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property OB_IMAGEN() As <Global.System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        Get
            Return StructuralObject.GetValidValue(_OB_IMAGEN)
        End Get
        Set
            ReportPropertyChanging("OB_IMAGEN")
            _OB_IMAGEN = StructuralObject.SetValidValue(value, true)
            ReportPropertyChanged("OB_IMAGEN")
        End Set
    End Property
    Private _OB_IMAGEN() As Byte
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DT_FECBAJA() As Global.System.Nullable(Of Date)
        Get
            Return _DT_FECBAJA
        End Get
        Set
            ReportPropertyChanging("DT_FECBAJA")
            _DT_FECBAJA = StructuralObject.SetValidValue(value)
            ReportPropertyChanged("DT_FECBAJA")
        End Set
    End Property
    Private _DT_FECBAJA As Global.System.Nullable(Of Date)
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DS_USUALTA() As String
        Get
            Return _DS_USUALTA
        End Get
        Set
            ReportPropertyChanging("DS_USUALTA")
            _DS_USUALTA = StructuralObject.SetValidValue(value, true)
            ReportPropertyChanged("DS_USUALTA")
        End Set
    End Property
    Private _DS_USUALTA As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DT_FECALTA() As Global.System.Nullable(Of Date)
        Get
            Return _DT_FECALTA
        End Get
        Set
            ReportPropertyChanging("DT_FECALTA")
            _DT_FECALTA = StructuralObject.SetValidValue(value)
            ReportPropertyChanged("DT_FECALTA")
        End Set
    End Property
    Private _DT_FECALTA As Global.System.Nullable(Of Date)
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DS_USUMOD() As String
        Get
            Return _DS_USUMOD
        End Get
        Set
            ReportPropertyChanging("DS_USUMOD")
            _DS_USUMOD = StructuralObject.SetValidValue(value, true)
            ReportPropertyChanged("DS_USUMOD")
        End Set
    End Property
    Private _DS_USUMOD As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DT_FECMOD() As Global.System.Nullable(Of Date)
        Get
            Return _DT_FECMOD
        End Get
        Set
            ReportPropertyChanging("DT_FECMOD")
            _DT_FECMOD = StructuralObject.SetValidValue(value)
            ReportPropertyChanged("DT_FECMOD")
        End Set
    End Property
    Private _DT_FECMOD As Global.System.Nullable(Of Date)
    
    #End Region
    #Region "Navigation Properties"
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationProperty("MaratonModel", "FK_INSTALACION_CENTRO", "CENTRO")>  _
    Public Property CENTRO() As CENTRO
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_INSTALACION_CENTRO", "CENTRO").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_INSTALACION_CENTRO", "CENTRO").Value = value
        End Set
    End Property
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property CENTROReference() As EntityReference(Of CENTRO)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_INSTALACION_CENTRO", "CENTRO")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of CENTRO)("MaratonModel.FK_INSTALACION_CENTRO", "CENTRO", value)
            End If
        End Set
    End Property
    
    #End Region
End Class

'''<summary>
''' No Metadata Documentation available.
'''</summary>
<Serializable(),  _
 DataContract(IsReference:=true),  _
 EdmEntityType(NamespaceName:="MaratonModel", Name:="OFERTA")>  _
Public Class OFERTA
    Inherits EntityObject
    #Region "Factory Method"
    
    '''<summary>
    ''' Create a new OFERTA object.
    '''</summary>
    Public Shared Function CreateOFERTA(iD_OFERTA As Integer, dS_TITULO As String, dS_OFERTA As String) As OFERTA
        Dim newOferta As OFERTA = New OFERTA
        newOferta.ID_OFERTA = iD_OFERTA
        newOferta.DS_TITULO = dS_TITULO
        newOferta.DS_OFERTA = dS_OFERTA
        Return newOferta
    End Function
    
    #End Region
    #Region "Primitive Properties"
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMember()>  _
    Public Property ID_OFERTA() As Integer
        Get
            Return _ID_OFERTA
        End Get
        Set
            If (_ID_OFERTA <> value) Then
                ReportPropertyChanging("ID_OFERTA")
                _ID_OFERTA = StructuralObject.SetValidValue(value)
                ReportPropertyChanged("ID_OFERTA")
            End If
        End Set
    End Property
    Private _ID_OFERTA As Integer
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMember()>  _
    Public Property DS_TITULO() As String
        Get
            Return _DS_TITULO
        End Get
        Set
            ReportPropertyChanging("DS_TITULO")
            _DS_TITULO = StructuralObject.SetValidValue(value, false)
            ReportPropertyChanged("DS_TITULO")
        End Set
    End Property
    Private _DS_TITULO As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMember()>  _
    Public Property DS_OFERTA() As String
        Get
            Return _DS_OFERTA
        End Get
        Set
            ReportPropertyChanging("DS_OFERTA")
            _DS_OFERTA = StructuralObject.SetValidValue(value, false)
            ReportPropertyChanged("DS_OFERTA")
        End Set
    End Property
    Private _DS_OFERTA As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DT_FECBAJA() As Global.System.Nullable(Of Date)
        Get
            Return _DT_FECBAJA
        End Get
        Set
            ReportPropertyChanging("DT_FECBAJA")
            _DT_FECBAJA = StructuralObject.SetValidValue(value)
            ReportPropertyChanged("DT_FECBAJA")
        End Set
    End Property
    Private _DT_FECBAJA As Global.System.Nullable(Of Date)
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DS_USUALTA() As String
        Get
            Return _DS_USUALTA
        End Get
        Set
            ReportPropertyChanging("DS_USUALTA")
            _DS_USUALTA = StructuralObject.SetValidValue(value, true)
            ReportPropertyChanged("DS_USUALTA")
        End Set
    End Property
    Private _DS_USUALTA As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DT_FECALTA() As Global.System.Nullable(Of Date)
        Get
            Return _DT_FECALTA
        End Get
        Set
            ReportPropertyChanging("DT_FECALTA")
            _DT_FECALTA = StructuralObject.SetValidValue(value)
            ReportPropertyChanged("DT_FECALTA")
        End Set
    End Property
    Private _DT_FECALTA As Global.System.Nullable(Of Date)
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DS_USUMOD() As String
        Get
            Return _DS_USUMOD
        End Get
        Set
            ReportPropertyChanging("DS_USUMOD")
            _DS_USUMOD = StructuralObject.SetValidValue(value, true)
            ReportPropertyChanged("DS_USUMOD")
        End Set
    End Property
    Private _DS_USUMOD As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DT_FECMOD() As Global.System.Nullable(Of Date)
        Get
            Return _DT_FECMOD
        End Get
        Set
            ReportPropertyChanging("DT_FECMOD")
            _DT_FECMOD = StructuralObject.SetValidValue(value)
            ReportPropertyChanged("DT_FECMOD")
        End Set
    End Property
    Private _DT_FECMOD As Global.System.Nullable(Of Date)
    
    #End Region
    #Region "Navigation Properties"
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationProperty("MaratonModel", "FK_OFERTA_CENTRO", "CENTRO")>  _
    Public Property CENTRO() As CENTRO
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_OFERTA_CENTRO", "CENTRO").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_OFERTA_CENTRO", "CENTRO").Value = value
        End Set
    End Property
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property CENTROReference() As EntityReference(Of CENTRO)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_OFERTA_CENTRO", "CENTRO")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of CENTRO)("MaratonModel.FK_OFERTA_CENTRO", "CENTRO", value)
            End If
        End Set
    End Property
    
    #End Region
End Class

'''<summary>
''' No Metadata Documentation available.
'''</summary>
<Serializable(),  _
 DataContract(IsReference:=true),  _
 EdmEntityType(NamespaceName:="MaratonModel", Name:="PATROCINADOR")>  _
Public Class PATROCINADOR
    Inherits EntityObject
    #Region "Factory Method"
    
    '''<summary>
    ''' Create a new PATROCINADOR object.
    '''</summary>
    Public Shared Function CreatePATROCINADOR(iD_PATROCINADOR As Integer, dS_TITULO As String, dS_PATROCINADOR As String) As PATROCINADOR
        Dim newPatrocinador As PATROCINADOR = New PATROCINADOR
        newPatrocinador.ID_PATROCINADOR = iD_PATROCINADOR
        newPatrocinador.DS_TITULO = dS_TITULO
        newPatrocinador.DS_PATROCINADOR = dS_PATROCINADOR
        Return newPatrocinador
    End Function
    
    #End Region
    #Region "Primitive Properties"
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMember()>  _
    Public Property ID_PATROCINADOR() As Integer
        Get
            Return _ID_PATROCINADOR
        End Get
        Set
            If (_ID_PATROCINADOR <> value) Then
                ReportPropertyChanging("ID_PATROCINADOR")
                _ID_PATROCINADOR = StructuralObject.SetValidValue(value)
                ReportPropertyChanged("ID_PATROCINADOR")
            End If
        End Set
    End Property
    Private _ID_PATROCINADOR As Integer
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMember()>  _
    Public Property DS_TITULO() As String
        Get
            Return _DS_TITULO
        End Get
        Set
            ReportPropertyChanging("DS_TITULO")
            _DS_TITULO = StructuralObject.SetValidValue(value, false)
            ReportPropertyChanged("DS_TITULO")
        End Set
    End Property
    Private _DS_TITULO As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMember()>  _
    Public Property DS_PATROCINADOR() As String
        Get
            Return _DS_PATROCINADOR
        End Get
        Set
            ReportPropertyChanging("DS_PATROCINADOR")
            _DS_PATROCINADOR = StructuralObject.SetValidValue(value, false)
            ReportPropertyChanged("DS_PATROCINADOR")
        End Set
    End Property
    Private _DS_PATROCINADOR As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property OB_LOGOTIPO() As <Global.System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        Get
            Return StructuralObject.GetValidValue(_OB_LOGOTIPO)
        End Get
        Set
            ReportPropertyChanging("OB_LOGOTIPO")
            _OB_LOGOTIPO = StructuralObject.SetValidValue(value, true)
            ReportPropertyChanged("OB_LOGOTIPO")
        End Set
    End Property
    Private _OB_LOGOTIPO() As Byte
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DT_FECBAJA() As Global.System.Nullable(Of Date)
        Get
            Return _DT_FECBAJA
        End Get
        Set
            ReportPropertyChanging("DT_FECBAJA")
            _DT_FECBAJA = StructuralObject.SetValidValue(value)
            ReportPropertyChanged("DT_FECBAJA")
        End Set
    End Property
    Private _DT_FECBAJA As Global.System.Nullable(Of Date)
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DS_USUALTA() As String
        Get
            Return _DS_USUALTA
        End Get
        Set
            ReportPropertyChanging("DS_USUALTA")
            _DS_USUALTA = StructuralObject.SetValidValue(value, true)
            ReportPropertyChanged("DS_USUALTA")
        End Set
    End Property
    Private _DS_USUALTA As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DT_FECALTA() As Global.System.Nullable(Of Date)
        Get
            Return _DT_FECALTA
        End Get
        Set
            ReportPropertyChanging("DT_FECALTA")
            _DT_FECALTA = StructuralObject.SetValidValue(value)
            ReportPropertyChanged("DT_FECALTA")
        End Set
    End Property
    Private _DT_FECALTA As Global.System.Nullable(Of Date)
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DS_USUMOD() As String
        Get
            Return _DS_USUMOD
        End Get
        Set
            ReportPropertyChanging("DS_USUMOD")
            _DS_USUMOD = StructuralObject.SetValidValue(value, true)
            ReportPropertyChanged("DS_USUMOD")
        End Set
    End Property
    Private _DS_USUMOD As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DT_FECMOD() As Global.System.Nullable(Of Date)
        Get
            Return _DT_FECMOD
        End Get
        Set
            ReportPropertyChanging("DT_FECMOD")
            _DT_FECMOD = StructuralObject.SetValidValue(value)
            ReportPropertyChanged("DT_FECMOD")
        End Set
    End Property
    Private _DT_FECMOD As Global.System.Nullable(Of Date)
    
    #End Region
    #Region "Navigation Properties"
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationProperty("MaratonModel", "FK_PATROCINADOR_COMPETICION_PATROCINADOR", "PATROCINADOR_COMPETICION")>  _
    Public Property PATROCINADOR_COMPETICION() As EntityCollection(Of PATROCINADOR_COMPETICION)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of PATROCINADOR_COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_PATROCINADOR", "PATROCINADOR_COMPETICION")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of PATROCINADOR_COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_PATROCINADOR", "PATROCINADOR_COMPETICION", value)
            End If
        End Set
    End Property
    
    #End Region
End Class

'''<summary>
''' No Metadata Documentation available.
'''</summary>
<Serializable(),  _
 DataContract(IsReference:=true),  _
 EdmEntityType(NamespaceName:="MaratonModel", Name:="PATROCINADOR_COMPETICION")>  _
Public Class PATROCINADOR_COMPETICION
    Inherits EntityObject
    #Region "Factory Method"
    
    '''<summary>
    ''' Create a new PATROCINADOR_COMPETICION object.
    '''</summary>
    Public Shared Function CreatePATROCINADOR_COMPETICION(iD_PATROCINADOR As Integer, iD_COMPETICION As Integer) As PATROCINADOR_COMPETICION
        Dim newPatrocinadorCompeticion As PATROCINADOR_COMPETICION = New PATROCINADOR_COMPETICION
        newPatrocinadorCompeticion.ID_PATROCINADOR = iD_PATROCINADOR
        newPatrocinadorCompeticion.ID_COMPETICION = iD_COMPETICION
        Return newPatrocinadorCompeticion
    End Function
    
    #End Region
    #Region "Primitive Properties"
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMember()>  _
    Public Property ID_PATROCINADOR() As Integer
        Get
            Return _ID_PATROCINADOR
        End Get
        Set
            If (_ID_PATROCINADOR <> value) Then
                ReportPropertyChanging("ID_PATROCINADOR")
                _ID_PATROCINADOR = StructuralObject.SetValidValue(value)
                ReportPropertyChanged("ID_PATROCINADOR")
            End If
        End Set
    End Property
    Private _ID_PATROCINADOR As Integer
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMember()>  _
    Public Property ID_COMPETICION() As Integer
        Get
            Return _ID_COMPETICION
        End Get
        Set
            If (_ID_COMPETICION <> value) Then
                ReportPropertyChanging("ID_COMPETICION")
                _ID_COMPETICION = StructuralObject.SetValidValue(value)
                ReportPropertyChanged("ID_COMPETICION")
            End If
        End Set
    End Property
    Private _ID_COMPETICION As Integer
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DS_USUALTA() As String
        Get
            Return _DS_USUALTA
        End Get
        Set
            ReportPropertyChanging("DS_USUALTA")
            _DS_USUALTA = StructuralObject.SetValidValue(value, true)
            ReportPropertyChanged("DS_USUALTA")
        End Set
    End Property
    Private _DS_USUALTA As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DT_FECALTA() As Global.System.Nullable(Of Date)
        Get
            Return _DT_FECALTA
        End Get
        Set
            ReportPropertyChanging("DT_FECALTA")
            _DT_FECALTA = StructuralObject.SetValidValue(value)
            ReportPropertyChanged("DT_FECALTA")
        End Set
    End Property
    Private _DT_FECALTA As Global.System.Nullable(Of Date)
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DS_USUMOD() As String
        Get
            Return _DS_USUMOD
        End Get
        Set
            ReportPropertyChanging("DS_USUMOD")
            _DS_USUMOD = StructuralObject.SetValidValue(value, true)
            ReportPropertyChanged("DS_USUMOD")
        End Set
    End Property
    Private _DS_USUMOD As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarProperty(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMember()>  _
    Public Property DT_FECMOD() As Global.System.Nullable(Of Date)
        Get
            Return _DT_FECMOD
        End Get
        Set
            ReportPropertyChanging("DT_FECMOD")
            _DT_FECMOD = StructuralObject.SetValidValue(value)
            ReportPropertyChanged("DT_FECMOD")
        End Set
    End Property
    Private _DT_FECMOD As Global.System.Nullable(Of Date)
    
    #End Region
    #Region "Navigation Properties"
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationProperty("MaratonModel", "FK_PATROCINADOR_COMPETICION_COMPETICION", "COMPETICION")>  _
    Public Property COMPETICION() As COMPETICION
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_COMPETICION", "COMPETICION").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_COMPETICION", "COMPETICION").Value = value
        End Set
    End Property
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property COMPETICIONReference() As EntityReference(Of COMPETICION)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_COMPETICION", "COMPETICION")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_COMPETICION", "COMPETICION", value)
            End If
        End Set
    End Property
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationProperty("MaratonModel", "FK_PATROCINADOR_COMPETICION_PATROCINADOR", "PATROCINADOR")>  _
    Public Property PATROCINADOR() As PATROCINADOR
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of PATROCINADOR)("MaratonModel.FK_PATROCINADOR_COMPETICION_PATROCINADOR", "PATROCINADOR").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of PATROCINADOR)("MaratonModel.FK_PATROCINADOR_COMPETICION_PATROCINADOR", "PATROCINADOR").Value = value
        End Set
    End Property
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property PATROCINADORReference() As EntityReference(Of PATROCINADOR)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of PATROCINADOR)("MaratonModel.FK_PATROCINADOR_COMPETICION_PATROCINADOR", "PATROCINADOR")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of PATROCINADOR)("MaratonModel.FK_PATROCINADOR_COMPETICION_PATROCINADOR", "PATROCINADOR", value)
            End If
        End Set
    End Property
    
    #End Region
End Class
