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
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="OFERTA")>
<Serializable()>
<DataContractAttribute(IsReference:=True)>
Public Class OFERTA
    Inherits EntityObject
    
    #Region "Factory Method"
    
    ''' <summary>
    ''' Create a new OFERTA object.
    ''' </summary>
    ''' <param name="iD_OFERTA">Initial value of the ID_OFERTA property.</param>
    ''' <param name="iD_CENTRO">Initial value of the ID_CENTRO property.</param>
    ''' <param name="dS_TITULO">Initial value of the DS_TITULO property.</param>
    ''' <param name="dS_OFERTA">Initial value of the DS_OFERTA property.</param>
    Public Shared Function CreateOFERTA(ByVal iD_OFERTA As Integer, ByVal iD_CENTRO As Integer, ByVal dS_TITULO As String, ByVal dS_OFERTA As String) As OFERTA
        Dim nuevaOferta As OFERTA = New OFERTA()
        nuevaOferta.ID_OFERTA = iD_OFERTA
        nuevaOferta.ID_CENTRO = iD_CENTRO
        nuevaOferta.DS_TITULO = dS_TITULO
        nuevaOferta.DS_OFERTA = dS_OFERTA
        Return nuevaOferta
    End Function

    #End Region

    #Region "Primitive Properties"

    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property ID_OFERTA As Integer
        Get
            Return Me._ID_OFERTA
        End Get
        Set
            If (Me._ID_OFERTA <> Value) Then
                Me.ReportPropertyChanging("ID_OFERTA")
                Me._ID_OFERTA = StructuralObject.SetValidValue(Value)
                Me.ReportPropertyChanged("ID_OFERTA")
            End If
        End Set
    End Property
    Private _ID_OFERTA As Integer
    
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
            Me._DS_TITULO = StructuralObject.SetValidValue(Value, False)
            Me.ReportPropertyChanged("DS_TITULO")
        End Set
    End Property
    Private _DS_TITULO As String
    
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property DS_OFERTA As String
        Get
            Return Me._DS_OFERTA
        End Get
        Set
            Me.ReportPropertyChanging("DS_OFERTA")
            Me._DS_OFERTA = StructuralObject.SetValidValue(Value, False)
            Me.ReportPropertyChanged("DS_OFERTA")
        End Set
    End Property
    Private _DS_OFERTA As String
    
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
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_OFERTA_CENTRO", "CENTRO")> _
    Public Property CENTRO As CENTRO
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_OFERTA_CENTRO", "CENTRO").Value
        End Get
        Set
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_OFERTA_CENTRO", "CENTRO").Value = value
        End Set
    End Property
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <DataMemberAttribute(),
     BrowsableAttribute(false)> _
    Public Property CENTROReference As EntityReference(Of CENTRO)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_OFERTA_CENTRO", "CENTRO")
        End Get
        Set
            If (Not (value) is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of CENTRO)("MaratonModel.FK_OFERTA_CENTRO", "CENTRO", value)
            End If
        End Set
    End Property

    #End Region

End Class
