' Represents one CENTRO row of MaratonModel as an Entity Framework EntityObject. A factory fills
' every required column, and each scalar property's setter reports its write to the change
' tracker. Each scalar setter runs in one order: Changing hook, ReportPropertyChanging,
' StructuralObject.SetValidValue, ReportPropertyChanged, then the Changed hook, so the tracker
' sees the old value before it is replaced. The collection navigations to INSTALACION, OFERTA and
' USUARIO keep no fields of their own; they read and wire collections through the
' RelationshipManager by relationship name. IsReference:=True lets the data contract serializer
' write each entity once and refer back to it afterwards.
Imports System
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Xml.Serialization
Imports System.Runtime.Serialization

<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="CENTRO")> _
<Serializable()> _
<DataContractAttribute(IsReference:=True)> _
Public Partial Class CENTRO
    Inherits EntityObject

    #Region "Méthode de fabrique"

    ''' <summary>
    ''' Créer un nouvel objet CENTRO.
    ''' </summary>
    ''' <param name="iD_CENTRO">Valeur initiale de la propriété ID_CENTRO.</param>
    ''' <param name="dS_TITULO">Valeur initiale de la propriété DS_TITULO.</param>
    ''' <param name="dS_CENTRO">Valeur initiale de la propriété DS_CENTRO.</param>
    ''' <param name="dS_DIRECCION">Valeur initiale de la propriété DS_DIRECCION.</param>
    ''' <param name="dS_TELEFONO">Valeur initiale de la propriété DS_TELEFONO.</param>
    ''' <param name="dS_EMAIL">Valeur initiale de la propriété DS_EMAIL.</param>
    Public Shared Function CreateCENTRO(ByVal iD_CENTRO As Integer, ByVal dS_TITULO As String, ByVal dS_CENTRO As String, ByVal dS_DIRECCION As String, ByVal dS_TELEFONO As String, ByVal dS_EMAIL As String) As CENTRO
        ' Builds a detached entity, so the key may still be set freely here. Each line goes
        ' through the public setter, so passing Nothing for any of the five strings throws at
        ' SetValidValue, and the partly filled object is never returned. OB_UBICACION, the two
        ' coordinate strings and the audit fields are left at Nothing.
        Dim nuevoCentro As New CENTRO()
        ' With iD_CENTRO = 0, the key setter's guard finds the field already 0 and skips the hooks
        ' and notifications. With 7, it runs the full sequence and stores 7.
        nuevoCentro.ID_CENTRO = iD_CENTRO
        nuevoCentro.DS_TITULO = dS_TITULO
        nuevoCentro.DS_CENTRO = dS_CENTRO
        nuevoCentro.DS_DIRECCION = dS_DIRECCION
        nuevoCentro.DS_TELEFONO = dS_TELEFONO
        nuevoCentro.DS_EMAIL = dS_EMAIL
        ' The entity is returned unattached. It is saved only after it is added to a dbConnection
        ' set, for example through AddToCENTRO, and SaveChanges is called.
        Return nuevoCentro
    End Function

    #End Region

    #Region "Propriétés primitives"

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property ID_CENTRO() As Integer
        Get
            Return _ID_CENTRO
        End Get
        Set(ByVal value As Integer)
            ' Only the key setter compares before writing, so reassigning the current value does
            ' nothing. A different value on an entity already tracked by a context is rejected by
            ' the tracker, because Entity Framework does not allow key changes on attached
            ' entities.
            If _ID_CENTRO <> value Then
                OnID_CENTROChanging(value)
                ' This must run before the field is overwritten so the tracker can see the old
                ' value, and the string must equal the mapped property name.
                ReportPropertyChanging("ID_CENTRO")
                ' For an Integer, SetValidValue has no constraint to check and returns the value
                ' unchanged.
                _ID_CENTRO = StructuralObject.SetValidValue(value)
                ReportPropertyChanged("ID_CENTRO")
                ' This runs only after the field holds the new value, so a Changed hook reads the
                ' updated ID_CENTRO.
                OnID_CENTROChanged()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Starts at 0, which is the value the guard above compares against on a new object.
    ''' </summary>
    Private _ID_CENTRO As Integer
    Partial Private Sub OnID_CENTROChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnID_CENTROChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property DS_TITULO() As String
        Get
            Return _DS_TITULO
        End Get
        Set(ByVal value As String)
            ' Non-key setters have no equality check, so assigning the value already held still
            ' runs both hooks and both change reports.
            OnDS_TITULOChanging(value)
            ReportPropertyChanging("DS_TITULO")
            ' False marks the column as required, so Nothing raises a ConstraintException here.
            ' The exception comes after ReportPropertyChanging has run but before the field is
            ' replaced, so the old value stays in place.
            _DS_TITULO = StructuralObject.SetValidValue(value, False)
            ReportPropertyChanged("DS_TITULO")
            OnDS_TITULOChanged()
        End Set
    End Property
    Private _DS_TITULO As String
    Partial Private Sub OnDS_TITULOChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnDS_TITULOChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property DS_CENTRO() As String
        Get
            Return _DS_CENTRO
        End Get
        Set(ByVal value As String)
            OnDS_CENTROChanging(value)
            ReportPropertyChanging("DS_CENTRO")
            ' Same required-string rule as DS_TITULO; the factory relies on it to reject a missing
            ' DS_CENTRO.
            _DS_CENTRO = StructuralObject.SetValidValue(value, False)
            ReportPropertyChanged("DS_CENTRO")
            OnDS_CENTROChanged()
        End Set
    End Property
    Private _DS_CENTRO As String
    Partial Private Sub OnDS_CENTROChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnDS_CENTROChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property DS_DIRECCION() As String
        Get
            Return _DS_DIRECCION
        End Get
        Set(ByVal value As String)
            OnDS_DIRECCIONChanging(value)
            ReportPropertyChanging("DS_DIRECCION")
            _DS_DIRECCION = StructuralObject.SetValidValue(value, False)
            ReportPropertyChanged("DS_DIRECCION")
            OnDS_DIRECCIONChanged()
        End Set
    End Property
    Private _DS_DIRECCION As String
    Partial Private Sub OnDS_DIRECCIONChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnDS_DIRECCIONChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property DS_TELEFONO() As String
        Get
            Return _DS_TELEFONO
        End Get
        Set(ByVal value As String)
            OnDS_TELEFONOChanging(value)
            ReportPropertyChanging("DS_TELEFONO")
            ' DS_TELEFONO is a required string, so it cannot be cleared with Nothing, and no digit
            ' pattern is enforced.
            _DS_TELEFONO = StructuralObject.SetValidValue(value, False)
            ReportPropertyChanged("DS_TELEFONO")
            OnDS_TELEFONOChanged()
        End Set
    End Property
    Private _DS_TELEFONO As String
    Partial Private Sub OnDS_TELEFONOChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnDS_TELEFONOChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property DS_EMAIL() As String
        Get
            Return _DS_EMAIL
        End Get
        Set(ByVal value As String)
            OnDS_EMAILChanging(value)
            ReportPropertyChanging("DS_EMAIL")
            ' Required, so Nothing throws. No format check is made on the text, so any non-null
            ' string is stored.
            _DS_EMAIL = StructuralObject.SetValidValue(value, False)
            ReportPropertyChanged("DS_EMAIL")
            OnDS_EMAILChanged()
        End Set
    End Property
    Private _DS_EMAIL As String
    Partial Private Sub OnDS_EMAILChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnDS_EMAILChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <DataMemberAttribute()> _
    Public Property OB_UBICACION() As Byte()
        Get
            ' This is the only getter here that reads through StructuralObject.GetValidValue
            ' instead of returning the field. An array can be changed in place without the setter,
            ' so assign a new array to make the change reports below run.
            Return StructuralObject.GetValidValue(_OB_UBICACION)
        End Get
        Set(ByVal value As Byte())
            OnOB_UBICACIONChanging(value)
            ReportPropertyChanging("OB_UBICACION")
            ' True matches IsNullable:=True, so Nothing is accepted and clears the stored bytes.
            _OB_UBICACION = StructuralObject.SetValidValue(value, True)
            ReportPropertyChanged("OB_UBICACION")
            OnOB_UBICACIONChanged()
        End Set
    End Property
    Private _OB_UBICACION As Byte()
    Partial Private Sub OnOB_UBICACIONChanging(ByVal value As Byte())
    End Sub
    Partial Private Sub OnOB_UBICACIONChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <DataMemberAttribute()> _
    Public Property GO_LONGITUD() As String
        Get
            Return _GO_LONGITUD
        End Get
        Set(ByVal value As String)
            OnGO_LONGITUDChanging(value)
            ReportPropertyChanging("GO_LONGITUD")
            ' Coordinates are nullable strings, so no numeric range or format is checked here; any
            ' text, or Nothing, is kept as given.
            _GO_LONGITUD = StructuralObject.SetValidValue(value, True)
            ReportPropertyChanged("GO_LONGITUD")
            OnGO_LONGITUDChanged()
        End Set
    End Property
    Private _GO_LONGITUD As String
    Partial Private Sub OnGO_LONGITUDChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnGO_LONGITUDChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <DataMemberAttribute()> _
    Public Property GO_LATITUD() As String
        Get
            Return _GO_LATITUD
        End Get
        Set(ByVal value As String)
            OnGO_LATITUDChanging(value)
            ReportPropertyChanging("GO_LATITUD")
            ' Same rule as GO_LONGITUD. The pair is never checked for being set together, so one
            ' may be Nothing while the other holds text.
            _GO_LATITUD = StructuralObject.SetValidValue(value, True)
            ReportPropertyChanged("GO_LATITUD")
            OnGO_LATITUDChanged()
        End Set
    End Property
    Private _GO_LATITUD As String
    Partial Private Sub OnGO_LATITUDChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnGO_LATITUDChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <DataMemberAttribute()> _
    Public Property DT_FECBAJA() As Nullable(Of Date)
        Get
            Return _DT_FECBAJA
        End Get
        Set(ByVal value As Nullable(Of Date))
            OnDT_FECBAJAChanging(value)
            ReportPropertyChanging("DT_FECBAJA")
            ' Nullable(Of Date) passes through SetValidValue unchanged; Nothing means no date is
            ' stored.
            _DT_FECBAJA = StructuralObject.SetValidValue(value)
            ReportPropertyChanged("DT_FECBAJA")
            OnDT_FECBAJAChanged()
        End Set
    End Property
    Private _DT_FECBAJA As Nullable(Of Date)
    Partial Private Sub OnDT_FECBAJAChanging(ByVal value As Nullable(Of Date))
    End Sub
    Partial Private Sub OnDT_FECBAJAChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <DataMemberAttribute()> _
    Public Property DS_USUALTA() As String
        Get
            Return _DS_USUALTA
        End Get
        Set(ByVal value As String)
            OnDS_USUALTAChanging(value)
            ReportPropertyChanging("DS_USUALTA")
            ' The audit strings are optional, and nothing in this class fills them on write, so
            ' callers must set them explicitly.
            _DS_USUALTA = StructuralObject.SetValidValue(value, True)
            ReportPropertyChanged("DS_USUALTA")
            OnDS_USUALTAChanged()
        End Set
    End Property
    Private _DS_USUALTA As String
    Partial Private Sub OnDS_USUALTAChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnDS_USUALTAChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <DataMemberAttribute()> _
    Public Property DT_FECALTA() As Nullable(Of Date)
        Get
            Return _DT_FECALTA
        End Get
        Set(ByVal value As Nullable(Of Date))
            OnDT_FECALTAChanging(value)
            ReportPropertyChanging("DT_FECALTA")
            _DT_FECALTA = StructuralObject.SetValidValue(value)
            ReportPropertyChanged("DT_FECALTA")
            OnDT_FECALTAChanged()
        End Set
    End Property
    Private _DT_FECALTA As Nullable(Of Date)
    Partial Private Sub OnDT_FECALTAChanging(ByVal value As Nullable(Of Date))
    End Sub
    Partial Private Sub OnDT_FECALTAChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <DataMemberAttribute()> _
    Public Property DS_USUMOD() As String
        Get
            Return _DS_USUMOD
        End Get
        Set(ByVal value As String)
            OnDS_USUMODChanging(value)
            ReportPropertyChanging("DS_USUMOD")
            _DS_USUMOD = StructuralObject.SetValidValue(value, True)
            ReportPropertyChanged("DS_USUMOD")
            OnDS_USUMODChanged()
        End Set
    End Property
    Private _DS_USUMOD As String
    Partial Private Sub OnDS_USUMODChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnDS_USUMODChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <DataMemberAttribute()> _
    Public Property DT_FECMOD() As Nullable(Of Date)
        Get
            Return _DT_FECMOD
        End Get
        Set(ByVal value As Nullable(Of Date))
            OnDT_FECMODChanging(value)
            ReportPropertyChanging("DT_FECMOD")
            ' As with DT_FECALTA, no timestamp is supplied automatically; Nothing stays Nothing
            ' until something assigns a value.
            _DT_FECMOD = StructuralObject.SetValidValue(value)
            ReportPropertyChanged("DT_FECMOD")
            OnDT_FECMODChanged()
        End Set
    End Property
    Private _DT_FECMOD As Nullable(Of Date)
    Partial Private Sub OnDT_FECMODChanging(ByVal value As Nullable(Of Date))
    End Sub
    Partial Private Sub OnDT_FECMODChanged()
    End Sub

    #End Region

    #Region "Propriétés de navigation"

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <XmlIgnoreAttribute()> _
    <SoapIgnoreAttribute()> _
    <DataMemberAttribute()> _
    <EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_INSTALACION_CENTRO", "INSTALACION")> _
    Public Property INSTALACION() As EntityCollection(Of INSTALACION)
        Get
            ' Returns the live EntityCollection for the FK_INSTALACION_CENTRO relationship,
            ' addressed by its full name and the target role. Lazy loading is switched on in
            ' dbConnection, so enumerating this collection on an attached entity can query the
            ' database.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of INSTALACION)("MaratonModel.FK_INSTALACION_CENTRO", "INSTALACION")
        End Get
        Set(ByVal value As EntityCollection(Of INSTALACION))
            ' The setter never replaces the collection's contents. It only wires an existing
            ' collection object into the relationship, which the data contract serializer needs
            ' when rebuilding the entity, and Nothing is ignored.
            If value IsNot Nothing Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of INSTALACION)("MaratonModel.FK_INSTALACION_CENTRO", "INSTALACION", value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <XmlIgnoreAttribute()> _
    <SoapIgnoreAttribute()> _
    <DataMemberAttribute()> _
    <EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_OFERTA_CENTRO", "OFERTA")> _
    Public Property OFERTA() As EntityCollection(Of OFERTA)
        Get
            ' Same pattern for FK_OFERTA_CENTRO. The relationship and role strings must match the
            ' model exactly, or the manager cannot resolve them.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of OFERTA)("MaratonModel.FK_OFERTA_CENTRO", "OFERTA")
        End Get
        Set(ByVal value As EntityCollection(Of OFERTA))
            If value IsNot Nothing Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of OFERTA)("MaratonModel.FK_OFERTA_CENTRO", "OFERTA", value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <XmlIgnoreAttribute()> _
    <SoapIgnoreAttribute()> _
    <DataMemberAttribute()> _
    <EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_USUARIO_CENTRO", "USUARIO")> _
    Public Property USUARIO() As EntityCollection(Of USUARIO)
        Get
            ' Holds the users linked to this centre through FK_USUARIO_CENTRO. Adding to this
            ' collection on an attached entity records a new relationship for SaveChanges.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of USUARIO)("MaratonModel.FK_USUARIO_CENTRO", "USUARIO")
        End Get
        Set(ByVal value As EntityCollection(Of USUARIO))
            ' Nothing is ignored here as well, so a deserialized entity without users keeps the
            ' collection the manager creates on first read.
            If value IsNot Nothing Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of USUARIO)("MaratonModel.FK_USUARIO_CENTRO", "USUARIO", value)
            End If
        End Set
    End Property

    #End Region

End Class
