' Maps the MaratonModel entity PATROCINADOR onto an Entity Framework EntityObject with an integer
' key, two required strings, an optional byte array and nullable user and date columns. Every
' setter runs in the same order: the partial Changing hook, ReportPropertyChanging, a validated
' store into the private field, ReportPropertyChanged, then the partial Changed hook. This order
' lets the object context record each edit as it happens. The PATROCINADOR_COMPETICION navigation
' reads and initializes its collection through the RelationshipManager. It uses the same
' association name as PATROCINADOR_COMPETICION.PATROCINADOR, so the two properties are opposite
' ends of one link.
Imports System.Runtime.Serialization
Imports System.Data.Objects.DataClasses
Imports System.Xml.Serialization

''' <summary>
''' The EdmEntityType attribute binds this class to the conceptual type by namespace and name, so
''' both strings must match the model. DataContract with IsReference True makes the data contract
''' serializer write a shared object once and refer back to it. That lets the cycle between this
''' entity and its PATROCINADOR_COMPETICION rows serialize without repeating objects.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="PATROCINADOR"), _
Serializable(), _
DataContract(IsReference:=True)> _
Public Class PATROCINADOR
    Inherits EntityObject

#Region "Factory Method"

    ''' <summary>
    ''' Crear un objeto PATROCINADOR
    ''' </summary>
    ''' <param name="iD_PATROCINADOR">Valor inicial de la propiedad ID_PATROCINADOR</param>
    ''' <param name="dS_TITULO">Valor inicial de la propiedad DS_TITULO</param>
    ''' <param name="dS_PATROCINADOR">Valor inicial de la propiedad DS_PATROCINADOR</param>
    Public Shared Function CreatePATROCINADOR(ByVal iD_PATROCINADOR As Global.System.Int32, ByVal dS_TITULO As Global.System.String, ByVal dS_PATROCINADOR As Global.System.String) As PATROCINADOR
        ' Builds a detached entity and fills the three non-nullable properties through their
        ' setters, so the same validation and notifications apply. Passing Nothing for either
        ' string throws from SetValidValue before the entity is returned. The nullable columns
        ' stay Nothing.
        Dim entidad As New PATROCINADOR()
        entidad.ID_PATROCINADOR = iD_PATROCINADOR
        entidad.DS_TITULO = dS_TITULO
        entidad.DS_PATROCINADOR = dS_PATROCINADOR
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
            ' The key setter only acts when the value differs. For example, CreatePATROCINADOR(0,
            ' ...) on a fresh object raises no events for the key, because the field already holds
            ' 0. Once the entity is tracked, the framework rejects a real change to a key property
            ' inside ReportPropertyChanging.
            If (Me._ID_PATROCINADOR <> value) Then
                Me.OnID_PATROCINADORChanging(value)
                ' ReportPropertyChanging must come before the field write and
                ' ReportPropertyChanged after it, so the state manager sees the old value before
                ' the new one lands.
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
    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=False), _
    DataMember()> _
    Public Property DS_TITULO() As Global.System.String
        Get
            Return Me._DS_TITULO
        End Get
        Set(ByVal value As Global.System.String)
            ' Unlike the key, this setter has no equality check: assigning the same title again
            ' still raises both notifications.
            Me.OnDS_TITULOChanging(value)
            Me.ReportPropertyChanging("DS_TITULO")
            ' The False argument marks the column non-nullable. A Nothing value throws a
            ' ConstraintException here, and the field keeps its previous content; an empty string
            ' is accepted.
            Me._DS_TITULO = StructuralObject.SetValidValue(value, False)
            Me.ReportPropertyChanged("DS_TITULO")
            Me.OnDS_TITULOChanged()
        End Set
    End Property
    Private _DS_TITULO As Global.System.String
    Partial Private Sub OnDS_TITULOChanging(ByVal value As Global.System.String)
    End Sub
    Partial Private Sub OnDS_TITULOChanged()
    End Sub

    ''' <summary>
    '''No hay documentación de propiedad disponible.
    ''' </summary>
    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=False), _
    DataMember()> _
    Public Property DS_PATROCINADOR() As Global.System.String
        Get
            Return Me._DS_PATROCINADOR
        End Get
        Set(ByVal value As Global.System.String)
            Me.OnDS_PATROCINADORChanging(value)
            Me.ReportPropertyChanging("DS_PATROCINADOR")
            ' Same non-nullable rule as DS_TITULO: Nothing is refused, and any other string,
            ' including an empty one, is stored.
            Me._DS_PATROCINADOR = StructuralObject.SetValidValue(value, False)
            Me.ReportPropertyChanged("DS_PATROCINADOR")
            Me.OnDS_PATROCINADORChanged()
        End Set
    End Property
    Private _DS_PATROCINADOR As Global.System.String
    Partial Private Sub OnDS_PATROCINADORChanging(ByVal value As Global.System.String)
    End Sub
    Partial Private Sub OnDS_PATROCINADORChanged()
    End Sub

    ''' <summary>
    '''No hay documentación de propiedad disponible.
    ''' </summary>
    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=True), _
    DataMember()> _
    Public Property OB_LOGOTIPO() As Global.System.Byte()
        Get
            ' Unlike the string and date getters, this getter goes through GetValidValue instead
            ' of returning the field directly; a Nothing field gives Nothing.
            Return StructuralObject.GetValidValue(Me._OB_LOGOTIPO)
        End Get
        Set(ByVal value As Global.System.Byte())
            Me.OnOB_LOGOTIPOChanging(value)
            Me.ReportPropertyChanging("OB_LOGOTIPO")
            ' True marks the column nullable, so assigning Nothing clears the stored bytes instead
            ' of throwing.
            Me._OB_LOGOTIPO = StructuralObject.SetValidValue(value, True)
            Me.ReportPropertyChanged("OB_LOGOTIPO")
            Me.OnOB_LOGOTIPOChanged()
        End Set
    End Property
    Private _OB_LOGOTIPO As Global.System.Byte()
    Partial Private Sub OnOB_LOGOTIPOChanging(ByVal value As Global.System.Byte())
    End Sub
    Partial Private Sub OnOB_LOGOTIPOChanged()
    End Sub

    ''' <summary>
    '''No hay documentación de propiedad disponible.
    ''' </summary>
    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=True), _
    DataMember()> _
    Public Property DT_FECBAJA() As Global.System.Nullable(Of Global.System.DateTime)
        Get
            Return Me._DT_FECBAJA
        End Get
        Set(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
            Me.OnDT_FECBAJAChanging(value)
            Me.ReportPropertyChanging("DT_FECBAJA")
            ' The nullable date overload takes no nullability flag; both Nothing and any DateTime
            ' are stored as given.
            Me._DT_FECBAJA = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("DT_FECBAJA")
            Me.OnDT_FECBAJAChanged()
        End Set
    End Property
    Private _DT_FECBAJA As Global.System.Nullable(Of Global.System.DateTime)
    Partial Private Sub OnDT_FECBAJAChanging(ByVal value As Global.System.Nullable(Of Global.System.DateTime))
    End Sub
    Partial Private Sub OnDT_FECBAJAChanged()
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
            ' DS_USUALTA, DT_FECALTA, DS_USUMOD and DT_FECMOD are all nullable, and no code in
            ' this class assigns them, so they stay Nothing until a caller sets them.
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
    EdmRelationshipNavigationProperty("MaratonModel", "FK_PATROCINADOR_COMPETICION_PATROCINADOR", "PATROCINADOR_COMPETICION")> _
    Public Property PATROCINADOR_COMPETICION() As EntityCollection(Of PATROCINADOR_COMPETICION)
        Get
            ' XmlIgnore and SoapIgnore keep this collection out of XML and SOAP output, while
            ' DataMember keeps it in data contract output. The getter returns the collection the
            ' RelationshipManager holds for the PATROCINADOR_COMPETICION end, so adding or
            ' removing items changes the relationship itself.
            Return CType(Me, IEntityWithRelationships).RelationshipManager. _
                GetRelatedCollection(Of PATROCINADOR_COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_PATROCINADOR", "PATROCINADOR_COMPETICION")
        End Get
        Set(ByVal value As EntityCollection(Of PATROCINADOR_COMPETICION))
            ' A Nothing value is ignored, so the existing relationship is kept. Any other
            ' collection is handed to InitializeRelatedCollection, which installs it as this end's
            ' collection under the same association name the getter uses.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager. _
                    InitializeRelatedCollection(Of PATROCINADOR_COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_PATROCINADOR", "PATROCINADOR_COMPETICION", value)
            End If
        End Set
    End Property

#End Region

End Class
