' Maps the INSCRIPCION entity of MaratonModel, which links one USUARIO to one COMPETICION, to an
' Entity Framework EntityObject. Its key is composite: ID_USUARIO and ID_COMPETICION both carry
' EntityKeyProperty:=true, so the pair identifies a row and neither id does alone. Both key
' setters skip their work when the value is unchanged. The other setters run the Changing hook,
' ReportPropertyChanging, SetValidValue, ReportPropertyChanged and the Changed hook in that order
' on every assignment. Two reference properties, each paired with an EntityReference accessor,
' reach the related COMPETICION and USUARIO through the base class's RelationshipManager.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

''' <summary>
''' No Metadoc available.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="INSCRIPCION")>  _
<DataContractAttribute(IsReference:=true)>  _
<Serializable()>  _
Partial Public Class INSCRIPCION
    Inherits EntityObject
    
    #Region "Factory Method"
    
    ''' <summary>
    ''' Create a new INSCRIPCION object.
    ''' </summary>
    ''' <param name="iD_USUARIO">Initial value of the ID_USUARIO property.</param>
    ''' <param name="iD_COMPETICION">Initial value of the ID_COMPETICION property.</param>
    ''' <param name="eN_DORSAL">Initial value of the EN_DORSAL property.</param>
    Public Shared Function CreateINSCRIPCION(ByVal iD_USUARIO As Global.System.Int32, ByVal iD_COMPETICION As Global.System.Int32, ByVal eN_DORSAL As Global.System.Int32) As INSCRIPCION
        ' Sets both key parts and EN_DORSAL, the only non-nullable members. Every parameter is
        ' Int32, so no argument can make SetValidValue throw here. Example: CreateINSCRIPCION(4,
        ' 2, 17) gives the key (4, 2) and dorsal 17, and leaves EN_POSICION with no value.
        Dim iNSCRIPCION As INSCRIPCION = New INSCRIPCION()
        iNSCRIPCION.ID_USUARIO = iD_USUARIO
        iNSCRIPCION.ID_COMPETICION = iD_COMPETICION
        iNSCRIPCION.EN_DORSAL = eN_DORSAL
        Return iNSCRIPCION
    End Function

    #End Region
    
    #Region "Primitive Properties"
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property ID_USUARIO() As Global.System.Int32
        Get
            Return Me._ID_USUARIO
        End Get
        Set
            ' Guarded because this id is half of the entity key. Reporting a change to a key
            ' member of a tracked entity can throw, so writing the same id again is skipped.
            If (Me._ID_USUARIO <> value) Then
                Me.OnID_USUARIOChanging(value)
                ' Reported before the assignment so the tracker captures the old value as the
                ' original.
                Me.ReportPropertyChanging("ID_USUARIO")
                Me._ID_USUARIO = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ID_USUARIO")
                Me.OnID_USUARIOChanged()
            End If
        End Set
    End Property
    Private _ID_USUARIO As Global.System.Int32
    Partial Private Sub OnID_USUARIOChanging(ByVal value As Global.System.Int32)
    End Sub
    Partial Private Sub OnID_USUARIOChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property ID_COMPETICION() As Global.System.Int32
        Get
            Return Me._ID_COMPETICION
        End Get
        Set
            ' Second half of the composite key, guarded the same way. Changing either half changes
            ' the identity of the whole row, for example from (4, 2) to (4, 3).
            If (Me._ID_COMPETICION <> value) Then
                Me.OnID_COMPETICIONChanging(value)
                Me.ReportPropertyChanging("ID_COMPETICION")
                Me._ID_COMPETICION = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ID_COMPETICION")
                Me.OnID_COMPETICIONChanged()
            End If
        End Set
    End Property
    Private _ID_COMPETICION As Global.System.Int32
    Partial Private Sub OnID_COMPETICIONChanging(ByVal value As Global.System.Int32)
    End Sub
    Partial Private Sub OnID_COMPETICIONChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true)>  _
    <DataMemberAttribute()>  _
    Public Property EN_POSICION() As Global.System.Nullable(Of Global.System.Int32)
        Get
            Return Me._EN_POSICION
        End Get
        Set
            ' EN_POSICION is optional, unlike EN_DORSAL, and has no value until assigned. No range
            ' check is made, so 0 or a negative number is stored as given.
            Me.OnEN_POSICIONChanging(value)
            Me.ReportPropertyChanging("EN_POSICION")
            Me._EN_POSICION = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("EN_POSICION")
            Me.OnEN_POSICIONChanged()
        End Set
    End Property
    Private _EN_POSICION As Global.System.Nullable(Of Global.System.Int32)
    Partial Private Sub OnEN_POSICIONChanging(ByVal value As Global.System.Nullable(Of Global.System.Int32))
    End Sub
    Partial Private Sub OnEN_POSICIONChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property EN_DORSAL() As Global.System.Int32
        Get
            Return Me._EN_DORSAL
        End Get
        Set
            Me.OnEN_DORSALChanging(value)
            Me.ReportPropertyChanging("EN_DORSAL")
            ' Required Int32: SetValidValue returns the value as given, so any integer is stored,
            ' and a New instance starts at 0.
            Me._EN_DORSAL = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("EN_DORSAL")
            Me.OnEN_DORSALChanged()
        End Set
    End Property
    Private _EN_DORSAL As Global.System.Int32
    Partial Private Sub OnEN_DORSALChanging(ByVal value As Global.System.Int32)
    End Sub
    Partial Private Sub OnEN_DORSALChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true)>  _
    <DataMemberAttribute()>  _
    Public Property DS_USUALTA() As Global.System.String
        Get
            Return Me._DS_USUALTA
        End Get
        Set
            Me.OnDS_USUALTAChanging(value)
            Me.ReportPropertyChanging("DS_USUALTA")
            ' Optional audit string; true lets Nothing through. Nothing in this class stamps any
            ' of the four audit fields.
            Me._DS_USUALTA = StructuralObject.SetValidValue(value, true)
            Me.ReportPropertyChanged("DS_USUALTA")
            Me.OnDS_USUALTAChanged()
        End Set
    End Property
    Private _DS_USUALTA As Global.System.String
    Partial Private Sub OnDS_USUALTAChanging(ByVal value As Global.System.String)
    End Sub
    Partial Private Sub OnDS_USUALTAChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true)>  _
    <DataMemberAttribute()>  _
    Public Property DT_FECALTA() As Global.System.Nullable(Of Global.System.DateTime)
        Get
            Return Me._DT_FECALTA
        End Get
        Set
            Me.OnDT_FECALTAChanging(value)
            Me.ReportPropertyChanging("DT_FECALTA")
            Me._DT_FECALTA = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("DT_FECALTA")
            Me.OnDT_FECALTAChanged()
        End Set
    End Property
    Private _DT_FECALTA As Global.System.Nullable(Of Global.System.DateTime)
    Partial Private Sub OnDT_FECALTAChanging(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
    End Sub
    Partial Private Sub OnDT_FECALTAChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true)>  _
    <DataMemberAttribute()>  _
    Public Property DS_USUMOD() As Global.System.String
        Get
            Return Me._DS_USUMOD
        End Get
        Set
            Me.OnDS_USUMODChanging(value)
            Me.ReportPropertyChanging("DS_USUMOD")
            Me._DS_USUMOD = StructuralObject.SetValidValue(value, true)
            Me.ReportPropertyChanged("DS_USUMOD")
            Me.OnDS_USUMODChanged()
        End Set
    End Property
    Private _DS_USUMOD As Global.System.String
    Partial Private Sub OnDS_USUMODChanging(ByVal value As Global.System.String)
    End Sub
    Partial Private Sub OnDS_USUMODChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true)>  _
    <DataMemberAttribute()>  _
    Public Property DT_FECMOD() As Global.System.Nullable(Of Global.System.DateTime)
        Get
            Return Me._DT_FECMOD
        End Get
        Set
            Me.OnDT_FECMODChanging(value)
            Me.ReportPropertyChanging("DT_FECMOD")
            Me._DT_FECMOD = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("DT_FECMOD")
            Me.OnDT_FECMODChanged()
        End Set
    End Property
    Private _DT_FECMOD As Global.System.Nullable(Of Global.System.DateTime)
    Partial Private Sub OnDT_FECMODChanging(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
    End Sub
    Partial Private Sub OnDT_FECMODChanged()
    End Sub

    #End Region
    
    #Region "Navigation Properties"
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_INSCRIPCION_COMPETICION", "COMPETICION")>  _
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute()>  _
    Public Property COMPETICION() As COMPETICION
        Get
            ' FK_INSCRIPCION_COMPETICION is the same association that COMPETICION.INSCRIPCION
            ' uses, so this reference and that collection are the two ends of one link.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of COMPETICION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "COMPETICION").Value
        End Get
        Set
            ' Assigning a COMPETICION changes the relationship in the RelationshipManager, and
            ' fixup adds this entity to that competition's INSCRIPCION collection. This setter
            ' does not write the scalar ID_COMPETICION.
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of COMPETICION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "COMPETICION").Value = value
        End Set
    End Property
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property COMPETICIONReference() As EntityReference(Of COMPETICION)
        Get
            ' Returns the EntityReference wrapper, which callers need for Load or for reading the
            ' related EntityKey. BrowsableAttribute(false) hides it from designers.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of COMPETICION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "COMPETICION")
        End Get
        Set
            ' Nothing is ignored. A real value comes from the data-contract serializer and is
            ' wired in by InitializeRelatedReference.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of COMPETICION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "COMPETICION", value)
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_INSCRIPCION_USUARIO", "USUARIO")>  _
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute()>  _
    Public Property USUARIO() As USUARIO
        Get
            ' Second reference, through FK_INSCRIPCION_USUARIO; the association and role strings
            ' must match the model's names or the lookup fails at run time.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_INSCRIPCION_USUARIO", "USUARIO").Value
        End Get
        Set
            ' Changes only the link; this setter does not touch ID_USUARIO, which is part of the
            ' key.
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_INSCRIPCION_USUARIO", "USUARIO").Value = value
        End Set
    End Property
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property USUARIOReference() As EntityReference(Of USUARIO)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_INSCRIPCION_USUARIO", "USUARIO")
        End Get
        Set
            ' Same rule as COMPETICIONReference: a Nothing value leaves the existing reference as
            ' it was.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of USUARIO)("MaratonModel.FK_INSCRIPCION_USUARIO", "USUARIO", value)
            End If
        End Set
    End Property

    #End Region

End Class
