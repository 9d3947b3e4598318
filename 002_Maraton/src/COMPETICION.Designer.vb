Option Strict On
Option Explicit On

Imports System
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Data.EntityClient
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

''' <summary>
''' No Metadoc available
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="COMPETICION")>
<Serializable()>
<DataContractAttribute(IsReference:=True)>
Public Class COMPETICION
    Inherits EntityObject
    
    #Region "Factory Method"
    
    ''' <summary>
    ''' Create a new COMPETICION object.
    ''' </summary>
    ''' <param name="iD_COMPETICION">Initial value of the ID_COMPETICION property.</param>
    ''' <param name="dS_TITULO">Initial value of the DS_TITULO property.</param>
    ''' <param name="dS_COMPETICION">Initial value of the DS_COMPETICION property.</param>
    ''' <param name="dT_FECHA">Initial value of the DT_FECHA property.</param>
    Public Shared Function CreateCOMPETICION(ByVal iD_COMPETICION As Integer, ByVal dS_TITULO As String, ByVal dS_COMPETICION As String, ByVal dT_FECHA As Date) As COMPETICION
        Dim nuevaCompeticion As COMPETICION = New COMPETICION()
        nuevaCompeticion.ID_COMPETICION = iD_COMPETICION
        nuevaCompeticion.DS_TITULO = dS_TITULO
        nuevaCompeticion.DS_COMPETICION = dS_COMPETICION
        nuevaCompeticion.DT_FECHA = dT_FECHA
        Return nuevaCompeticion
    End Function

    #End Region

    #Region "Primitive Properties"

    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property ID_COMPETICION As Integer
        Get
            Return Me._ID_COMPETICION
        End Get
        Set
            If (Me._ID_COMPETICION <> Value) Then
                Me.ReportPropertyChanging("ID_COMPETICION")
                Me._ID_COMPETICION = StructuralObject.SetValidValue(Value)
                Me.ReportPropertyChanged("ID_COMPETICION")
            End If
        End Set
    End Property
    Private _ID_COMPETICION As Integer
    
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
    Public Property DS_COMPETICION As String
        Get
            Return Me._DS_COMPETICION
        End Get
        Set
            Me.ReportPropertyChanging("DS_COMPETICION")
            Me._DS_COMPETICION = StructuralObject.SetValidValue(Value, False)
            Me.ReportPropertyChanged("DS_COMPETICION")
        End Set
    End Property
    Private _DS_COMPETICION As String
    
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property DT_FECHA As Date
        Get
            Return Me._DT_FECHA
        End Get
        Set
            Me.ReportPropertyChanging("DT_FECHA")
            Me._DT_FECHA = StructuralObject.SetValidValue(Value)
            Me.ReportPropertyChanged("DT_FECHA")
        End Set
    End Property
    Private _DT_FECHA As Date
    
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property OB_RECORRIDO As String
        Get
            Return Me._OB_RECORRIDO
        End Get
        Set
            Me.ReportPropertyChanging("OB_RECORRIDO")
            Me._OB_RECORRIDO = StructuralObject.SetValidValue(Value, True)
            Me.ReportPropertyChanged("OB_RECORRIDO")
        End Set
    End Property
    Private _OB_RECORRIDO As String
    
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
            Me._DS_USUALTA = StructuralObject.SetValidValue(Value, True)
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
            Me._DS_USUMOD = StructuralObject.SetValidValue(Value, True)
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
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_INSCRIPCION_COMPETICION", "INSCRIPCION")> _
    Public Property INSCRIPCION As EntityCollection(Of INSCRIPCION)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of INSCRIPCION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "INSCRIPCION")
        End Get
        Set
            If (Not (value) is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of INSCRIPCION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "INSCRIPCION", value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <XmlIgnoreAttribute(),
     SoapIgnoreAttribute(),
     DataMemberAttribute(),
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_PATROCINADOR_COMPETICION_COMPETICION", "PATROCINADOR_COMPETICION")> _
    Public Property PATROCINADOR_COMPETICION As EntityCollection(Of PATROCINADOR_COMPETICION)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of PATROCINADOR_COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_COMPETICION", "PATROCINADOR_COMPETICION")
        End Get
        Set
            If (Not (value) is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of PATROCINADOR_COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_COMPETICION", "PATROCINADOR_COMPETICION", value)
            End If
        End Set
    End Property

    #End Region

End Class
