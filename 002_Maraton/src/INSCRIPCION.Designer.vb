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
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="INSCRIPCION")>
<Serializable()>
<DataContractAttribute(IsReference:=True)>
Public Class INSCRIPCION
    Inherits EntityObject
    
    #Region "Factory Method"
    
    ''' <summary>
    ''' Create a new INSCRIPCION object.
    ''' </summary>
    ''' <param name="iD_USUARIO">Initial value of the ID_USUARIO property.</param>
    ''' <param name="iD_COMPETICION">Initial value of the ID_COMPETICION property.</param>
    ''' <param name="eN_DORSAL">Initial value of the EN_DORSAL property.</param>
    Public Shared Function CreateINSCRIPCION(ByVal iD_USUARIO As Integer, ByVal iD_COMPETICION As Integer, ByVal eN_DORSAL As Integer) As INSCRIPCION
        Dim nuevaInscripcion As INSCRIPCION = New INSCRIPCION()
        nuevaInscripcion.ID_USUARIO = iD_USUARIO
        nuevaInscripcion.ID_COMPETICION = iD_COMPETICION
        nuevaInscripcion.EN_DORSAL = eN_DORSAL
        Return nuevaInscripcion
    End Function

    #End Region

    #Region "Primitive Properties"

    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property ID_USUARIO As Integer
        Get
            Return Me._ID_USUARIO
        End Get
        Set
            If (Me._ID_USUARIO <> Value) Then
                Me.ReportPropertyChanging("ID_USUARIO")
                Me._ID_USUARIO = StructuralObject.SetValidValue(Value)
                Me.ReportPropertyChanged("ID_USUARIO")
            End If
        End Set
    End Property
    Private _ID_USUARIO As Integer
    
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
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property EN_POSICION As Global.System.Nullable(Of Integer)
        Get
            Return Me._EN_POSICION
        End Get
        Set
            Me.ReportPropertyChanging("EN_POSICION")
            Me._EN_POSICION = StructuralObject.SetValidValue(Value)
            Me.ReportPropertyChanged("EN_POSICION")
        End Set
    End Property
    Private _EN_POSICION As Global.System.Nullable(Of Integer)
    
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property EN_DORSAL As Integer
        Get
            Return Me._EN_DORSAL
        End Get
        Set
            Me.ReportPropertyChanging("EN_DORSAL")
            Me._EN_DORSAL = StructuralObject.SetValidValue(Value)
            Me.ReportPropertyChanged("EN_DORSAL")
        End Set
    End Property
    Private _EN_DORSAL As Integer
    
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
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_INSCRIPCION_COMPETICION", "COMPETICION")> _
    Public Property COMPETICION As COMPETICION
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of COMPETICION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "COMPETICION").Value
        End Get
        Set
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of COMPETICION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "COMPETICION").Value = value
        End Set
    End Property
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <BrowsableAttribute(false),
     DataMemberAttribute()> _
    Public Property COMPETICIONReference As EntityReference(Of COMPETICION)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of COMPETICION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "COMPETICION")
        End Get
        Set
            If (Not (value) is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of COMPETICION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "COMPETICION", value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <XmlIgnoreAttribute(),
     SoapIgnoreAttribute(),
     DataMemberAttribute(),
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_INSCRIPCION_USUARIO", "USUARIO")> _
    Public Property USUARIO As USUARIO
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_INSCRIPCION_USUARIO", "USUARIO").Value
        End Get
        Set
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_INSCRIPCION_USUARIO", "USUARIO").Value = value
        End Set
    End Property
    ''' <summary>
    ''' No Metadoc available
    ''' </summary>
    <BrowsableAttribute(false),
     DataMemberAttribute()> _
    Public Property USUARIOReference As EntityReference(Of USUARIO)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_INSCRIPCION_USUARIO", "USUARIO")
        End Get
        Set
            If (Not (value) is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of USUARIO)("MaratonModel.FK_INSCRIPCION_USUARIO", "USUARIO", value)
            End If
        End Set
    End Property

    #End Region

End Class
