' Represents the MaratonModel link entity PATROCINADOR_COMPETICION, keyed by the pair
' ID_PATROCINADOR and ID_COMPETICION. Its nullable user and date columns follow the same hook,
' notify, validate, store, notify order as the other entities. Each of its two associations is
' exposed twice: as an object property and as the underlying EntityReference, both read from the
' RelationshipManager under one association name. The PATROCINADOR end uses the same association
' name as PATROCINADOR.PATROCINADOR_COMPETICION, so a reference set here and the collection there
' describe the same link from either side.
Imports System.Runtime.Serialization
Imports System.Data.Objects.DataClasses
Imports System.Xml.Serialization
Imports System.ComponentModel

''' <summary>
''' IsReference True lets a graph holding this row together with its PATROCINADOR and COMPETICION
''' parents serialize with back references instead of repeated copies.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="PATROCINADOR_COMPETICION"), _
Serializable(), _
DataContract(IsReference:=True)> _
Public Class PATROCINADOR_COMPETICION
    Inherits EntityObject

#Region "Factory Method"

    ''' <summary>
    ''' Crear un objeto PATROCINADOR_COMPETICION
    ''' </summary>
    ''' <param name="iD_PATROCINADOR">Valor inicial de la propiedad ID_PATROCINADOR</param>
    ''' <param name="iD_COMPETICION">Valor inicial de la propiedad ID_COMPETICION</param>
    Public Shared Function CreatePATROCINADOR_COMPETICION(ByVal iD_PATROCINADOR As Global.System.Int32, ByVal iD_COMPETICION As Global.System.Int32) As PATROCINADOR_COMPETICION
        ' Only the two key parts are required, so the factory takes just those. Both go through
        ' the guarded key setters, so a 0 argument on a fresh object raises no events.
        Dim entidad As New PATROCINADOR_COMPETICION()
        entidad.ID_PATROCINADOR = iD_PATROCINADOR
        entidad.ID_COMPETICION = iD_COMPETICION
        Return entidad
    End Function

#End Region

#Region "Primitive Properties"

    ''' <summary>
    '''No hay documentación de propiedad disponible.
    ''' </summary>
    <EdmScalarProperty(EntityKeyProperty:=True, IsNullable:=False), _
    DataMember()> _
    Public Property ID_PATROCINADOR() As Global.System.Int32
        Get
            Return Me._ID_PATROCINADOR
        End Get
        Set(ByVal value As Global.System.Int32)
            ' Both key parts use this guarded pattern. With a composite key, two rows may share
            ' ID_PATROCINADOR as long as ID_COMPETICION differs, for example (5, 1) and (5, 2).
            If (Me._ID_PATROCINADOR <> value) Then
                Me.OnID_PATROCINADORChanging(value)
                Me.ReportPropertyChanging("ID_PATROCINADOR")
                Me._ID_PATROCINADOR = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ID_PATROCINADOR")
                Me.OnID_PATROCINADORChanged()
            End If
        End Set
    End Property
    Private _ID_PATROCINADOR As Global.System.Int32
    Partial Private Sub OnID_PATROCINADORChanging(ByVal value As Global.System.Int32)
    End Sub
    Partial Private Sub OnID_PATROCINADORChanged()
    End Sub

    ''' <summary>
    '''No hay documentación de propiedad disponible.
    ''' </summary>
    <EdmScalarProperty(EntityKeyProperty:=True, IsNullable:=False), _
    DataMember()> _
    Public Property ID_COMPETICION() As Global.System.Int32
        Get
            Return Me._ID_COMPETICION
        End Get
        Set(ByVal value As Global.System.Int32)
            ' Reassigning the current value passes silently because of the equality test. A real
            ' change on a tracked row is rejected inside ReportPropertyChanging, as with
            ' ID_PATROCINADOR.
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
    '''No hay documentación de propiedad disponible.
    ''' </summary>
    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=True), _
    DataMember()> _
    Public Property DS_USUALTA() As Global.System.String
        Get
            Return Me._DS_USUALTA
        End Get
        Set(ByVal value As Global.System.String)
            Me.OnDS_USUALTAChanging(value)
            Me.ReportPropertyChanging("DS_USUALTA")
            ' True allows Nothing for this column. The notifications fire even when the new string
            ' equals the old one, since there is no equality check.
            Me._DS_USUALTA = StructuralObject.SetValidValue(value, True)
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
    '''No hay documentación de propiedad disponible.
    ''' </summary>
    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=True), _
    DataMember()> _
    Public Property DT_FECALTA() As Global.System.Nullable(Of Global.System.DateTime)
        Get
            Return Me._DT_FECALTA
        End Get
        Set(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
            Me.OnDT_FECALTAChanging(value)
            Me.ReportPropertyChanging("DT_FECALTA")
            ' Nullable date, stored as given with no null check.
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
    '''No hay documentación de propiedad disponible.
    ''' </summary>
    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=True), _
    DataMember()> _
    Public Property DS_USUMOD() As Global.System.String
        Get
            Return Me._DS_USUMOD
        End Get
        Set(ByVal value As Global.System.String)
            Me.OnDS_USUMODChanging(value)
            Me.ReportPropertyChanging("DS_USUMOD")
            ' Same nullable string rule as DS_USUALTA.
            Me._DS_USUMOD = StructuralObject.SetValidValue(value, True)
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
    '''No hay documentación de propiedad disponible.
    ''' </summary>
    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=True), _
    DataMember()> _
    Public Property DT_FECMOD() As Global.System.Nullable(Of Global.System.DateTime)
        Get
            Return Me._DT_FECMOD
        End Get
        Set(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
            Me.OnDT_FECMODChanging(value)
            Me.ReportPropertyChanging("DT_FECMOD")
            ' Same nullable date rule as DT_FECALTA.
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
    '''No hay documentación de propiedad disponible.
    ''' </summary>
    <XmlIgnore(), _
    SoapIgnore(), _
    DataMember(), _
    EdmRelationshipNavigationProperty("MaratonModel", "FK_PATROCINADOR_COMPETICION_COMPETICION", "COMPETICION")> _
    Public Property COMPETICION() As COMPETICION
        Get
            ' Returns the Value of the EntityReference for the COMPETICION end, so the property
            ' yields Nothing whenever that reference holds no object.
            Return CType(Me, IEntityWithRelationships).RelationshipManager. _
                GetRelatedReference(Of COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_COMPETICION", "COMPETICION").Value
        End Get
        Set(ByVal value As COMPETICION)
            ' Assigning Value points the link at the given COMPETICION. Assigning Nothing removes
            ' the link instead of being ignored, which differs from the COMPETICIONReference
            ' setter.
            CType(Me, IEntityWithRelationships).RelationshipManager. _
                GetRelatedReference(Of COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_COMPETICION", "COMPETICION").Value = value
        End Set
    End Property

    ''' <summary>
    ''' Browsable False hides the raw reference from property grids, while the DataMember attribute
    ''' keeps it in data contract output.
    ''' </summary>
    <BrowsableAttribute(False), _
    DataMemberAttribute()> _
    Public Property COMPETICIONReference() As EntityReference(Of COMPETICION)
        Get
            ' Exposes the EntityReference object itself, so callers can use members such as
            ' EntityKey or Load without going through Value.
            Return CType(Me, IEntityWithRelationships).RelationshipManager. _
                GetRelatedReference(Of COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_COMPETICION", "COMPETICION")
        End Get
        Set(ByVal value As EntityReference(Of COMPETICION))
            ' A Nothing value leaves the current reference in place. Otherwise
            ' InitializeRelatedReference installs the given reference as this end of the
            ' association.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager. _
                    InitializeRelatedReference(Of COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_COMPETICION", "COMPETICION", value)
            End If
        End Set
    End Property

    ''' <summary>
    '''No hay documentación de propiedad disponible.
    ''' </summary>
    <XmlIgnore(), _
    SoapIgnore(), _
    DataMember(), _
    EdmRelationshipNavigationProperty("MaratonModel", "FK_PATROCINADOR_COMPETICION_PATROCINADOR", "PATROCINADOR")> _
    Public Property PATROCINADOR() As PATROCINADOR
        Get
            ' Reads the PATROCINADOR end through the association name that
            ' PATROCINADOR.PATROCINADOR_COMPETICION also uses, so the result is the owner of the
            ' collection this row belongs to.
            Return CType(Me, IEntityWithRelationships).RelationshipManager. _
                GetRelatedReference(Of PATROCINADOR)("MaratonModel.FK_PATROCINADOR_COMPETICION_PATROCINADOR", "PATROCINADOR").Value
        End Get
        Set(ByVal value As PATROCINADOR)
            ' Same Value rules as COMPETICION: an assigned PATROCINADOR relates to this row
            ' through the shared association, and Nothing removes the link.
            CType(Me, IEntityWithRelationships).RelationshipManager. _
                GetRelatedReference(Of PATROCINADOR)("MaratonModel.FK_PATROCINADOR_COMPETICION_PATROCINADOR", "PATROCINADOR").Value = value
        End Set
    End Property

    <BrowsableAttribute(False), _
    DataMemberAttribute()> _
    Public Property PATROCINADORReference() As EntityReference(Of PATROCINADOR)
        Get
            ' Returns the raw reference for the PATROCINADOR end, hidden from property grids like
            ' COMPETICIONReference.
            Return CType(Me, IEntityWithRelationships).RelationshipManager. _
                GetRelatedReference(Of PATROCINADOR)("MaratonModel.FK_PATROCINADOR_COMPETICION_PATROCINADOR", "PATROCINADOR")
        End Get
        Set(ByVal value As EntityReference(Of PATROCINADOR))
            ' Nothing is ignored here too, so only a real reference replaces the current one.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager. _
                    InitializeRelatedReference(Of PATROCINADOR)("MaratonModel.FK_PATROCINADOR_COMPETICION_PATROCINADOR", "PATROCINADOR", value)
            End If
        End Set
    End Property

#End Region

End Class
