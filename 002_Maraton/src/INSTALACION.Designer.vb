Option Strict On
Option Explicit On

Imports System
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Data.EntityClient
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Runtime.Serialization

''' <summary>
''' No Metadoc available
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="INSTALACION")>
<Serializable()>
<DataContractAttribute(IsReference:=True)>
Public Class INSTALACION
    Inherits EntityObject
    
    #Region "Factory Method"
    
    ''' <summary>
    ''' Create a new INSTALACION object.
    ''' </summary>
    ''' <param name="iD_INSTALACION">Initial value of the ID_INSTALACION property.</param>
    ''' <param name="iD_CENTRO">Initial value of the ID_CENTRO property.</param>
    ''' <param name="dS_TITULO">Initial value of the DS_TITULO property.</param>
    ''' <param name="dS_INSTALACION">Initial value of the DS_INSTALACION property.</param>
    Public Shared Function CreateINSTALACION(ByVal iD_INSTALACION As Integer, ByVal iD_CENTRO As Integer, ByVal dS_TITULO As String, ByVal dS_INSTALACION As String) As INSTALACION
        Dim nuevaInstalacion As INSTALACION = New INSTALACION()
        nuevaInstalacion.ID_INSTALACION = iD_INSTALACION
        nuevaInstalacion.ID_CENTRO = iD_CENTRO
        nuevaInstalacion.DS_TITULO = dS_TITULO
        nuevaInstalacion.DS_INSTALACION = dS_INSTALACION
        Return nuevaInstalacion
    End Function

    #End Region

    #Region "Primitive Properties"

    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property ID_INSTALACION As Integer
        Get
            Return Me._ID_INSTALACION
        End Get
        Set
            If (Me._ID_INSTALACION <> Value) Then
                Me.ReportPropertyChanging("ID_INSTALACION")
                Me._ID_INSTALACION = StructuralObject.SetValidValue(Value)
                Me.ReportPropertyChanged("ID_INSTALACION")
            End If
        End Set
    End Property
    Private _ID_INSTALACION As Integer
    
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property ID_CENTRO As Integer
        Get
            Return Me._ID_CENTRO
        End Get
        Set
            Me.ReportPropertyChanging("ID_CENTRO")
            Me._ID_CENTRO = StructuralObject.SetValidValue(Value)
            Me.ReportPropertyChanged("ID_CENTRO")
        End Set
    End Property
    Private _ID_CENTRO As Integer
    
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property DS_TITULO As String
        Get
            Return Me._DS_TITULO
        End Get
        Set
            Me.ReportPropertyChanging("DS_TITULO")
            Me._DS_TITULO = StructuralObject.SetValidValue(Value, false)
            Me.ReportPropertyChanged("DS_TITULO")
        End Set
    End Property
    Private _DS_TITULO As String
    
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property DS_INSTALACION As String
        Get
            Return Me._DS_INSTALACION
        End Get
        Set
            Me.ReportPropertyChanging("DS_INSTALACION")
            Me._DS_INSTALACION = StructuralObject.SetValidValue(Value, false)
            Me.ReportPropertyChanged("DS_INSTALACION")
        End Set
    End Property
    Private _DS_INSTALACION As String
    
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property OB_IMAGEN As Global.System.Byte()
        Get
            Return StructuralObject.GetValidValue(Me._OB_IMAGEN)
        End Get
        Set
            Me.ReportPropertyChanging("OB_IMAGEN")
            Me._OB_IMAGEN = StructuralObject.SetValidValue(Value, true)
            Me.ReportPropertyChanged("OB_IMAGEN")
        End Set
    End Property
    Private _OB_IMAGEN As Global.System.Byte()
    
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property DT_FECBAJA As Global.System.Nullable(Of Date)
        Get
            Return Me._DT_FECBAJA
        End Get
        Set
            Me.ReportPropertyChanging("DT_FECBAJA")
            Me._DT_FECBAJA = StructuralObject.SetValidValue(Value)
            Me.ReportPropertyChanged("DT_FECBAJA")
        End Set
    End Property
    Private _DT_FECBAJA As Global.System.Nullable(Of Date)
    
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property DS_USUALTA As String
        Get
            Return Me._DS_USUALTA
        End Get
        Set
            Me.ReportPropertyChanging("DS_USUALTA")
            Me._DS_USUALTA = StructuralObject.SetValidValue(Value, true)
            Me.ReportPropertyChanged("DS_USUALTA")
        End Set
    End Property
    Private _DS_USUALTA As String
    
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property DT_FECALTA As Global.System.Nullable(Of Date)
        Get
            Return Me._DT_FECALTA
        End Get
        Set
            Me.ReportPropertyChanging("DT_FECALTA")
            Me._DT_FECALTA = StructuralObject.SetValidValue(Value)
            Me.ReportPropertyChanged("DT_FECALTA")
        End Set
    End Property
    Private _DT_FECALTA As Global.System.Nullable(Of Date)
    
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property DS_USUMOD As String
        Get
            Return Me._DS_USUMOD
        End Get
        Set
            Me.ReportPropertyChanging("DS_USUMOD")
            Me._DS_USUMOD = StructuralObject.SetValidValue(Value, true)
            Me.ReportPropertyChanged("DS_USUMOD")
        End Set
    End Property
    Private _DS_USUMOD As String
    
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property DT_FECMOD As Global.System.Nullable(Of Date)
        Get
            Return Me._DT_FECMOD
        End Get
        Set
            Me.ReportPropertyChanging("DT_FECMOD")
            Me._DT_FECMOD = StructuralObject.SetValidValue(Value)
            Me.ReportPropertyChanged("DT_FECMOD")
        End Set
    End Property
    Private _DT_FECMOD As Global.System.Nullable(Of Date)

    #End Region

    #Region "Navigation Properties"

    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <XmlIgnoreAttribute(),
     SoapIgnoreAttribute(),
     DataMemberAttribute(),
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_INSTALACION_CENTRO", "CENTRO")> _
    Public Property CENTRO As CENTRO
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_INSTALACION_CENTRO", "CENTRO").Value
        End Get
        Set
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_INSTALACION_CENTRO", "CENTRO").Value = value
        End Set
    End Property
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <BrowsableAttribute(false),
     DataMemberAttribute()> _
    Public Property CENTROReference As EntityReference(Of CENTRO)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_INSTALACION_CENTRO", "CENTRO")
        End Get
        Set
            If (Not (value) is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of CENTRO)("MaratonModel.FK_INSTALACION_CENTRO", "CENTRO", value)
            End If
        End Set
    End Property

    #End Region

End Class
