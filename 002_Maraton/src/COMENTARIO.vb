' Maps a COMENTARIO row of MaratonModel to an Entity Framework EntityObject. Its factory fills the
' five required columns, and its scalar setters report each write to the change tracker in a fixed
' order: Changing hook, ReportPropertyChanging, SetValidValue, ReportPropertyChanged, then the
' Changed hook. A comment refers to one USUARIO in two ways: a scalar ID_USUARIO column and a
' navigation reference that the RelationshipManager resolves under FK_COMENTARIO_USUARIO.
' BO_ACTIVO is typed as a required string rather than a Boolean, so callers must pass text.
Imports System
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Runtime.Serialization

<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="COMENTARIO")> _
<Serializable()> _
<DataContractAttribute(IsReference:=True)> _
Partial Public Class COMENTARIO
    Inherits EntityObject

    #Region "Méthode de fabrique"

    ''' <summary>
    ''' Créer un nouvel objet COMENTARIO.
    ''' </summary>
    ''' <param name="iD_COMENTARIO">Valeur initiale de la propriété ID_COMENTARIO.</param>
    ''' <param name="iD_USUARIO">Valeur initiale de la propriété ID_USUARIO.</param>
    ''' <param name="dS_COMENTARIO">Valeur initiale de la propriété DS_COMENTARIO.</param>
    ''' <param name="bO_ACTIVO">Valeur initiale de la propriété BO_ACTIVO.</param>
    ''' <param name="dT_FECHA">Valeur initiale de la propriété DT_FECHA.</param>
    Public Shared Function CreateCOMENTARIO(ByVal iD_COMENTARIO As Integer, ByVal iD_USUARIO As Integer, ByVal dS_COMENTARIO As String, ByVal bO_ACTIVO As String, ByVal dT_FECHA As Date) As COMENTARIO
        ' The new comment is detached, so the key can be set freely. Passing Nothing for
        ' dS_COMENTARIO or bO_ACTIVO throws a ConstraintException during that assignment. Only the
        ' ID_USUARIO scalar is filled, not the USUARIO navigation reference, so this method does
        ' not link the two.
        Dim nuevoComentario As New COMENTARIO()
        nuevoComentario.ID_COMENTARIO = iD_COMENTARIO
        nuevoComentario.ID_USUARIO = iD_USUARIO
        nuevoComentario.DS_COMENTARIO = dS_COMENTARIO
        nuevoComentario.BO_ACTIVO = bO_ACTIVO
        ' DT_FECHA is a non-nullable Date. Without this line it would keep Date's default value,
        ' which SetValidValue would accept.
        nuevoComentario.DT_FECHA = dT_FECHA
        ' The comment is returned unattached and is stored only after it is added to a context
        ' such as dbConnection and saved.
        Return nuevoComentario
    End Function

    #End Region

    #Region "Propriétés primitives"

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property ID_COMENTARIO() As Integer
        Get
            Return _ID_COMENTARIO
        End Get
        Set(ByVal value As Integer)
            ' This is the key guard: writing the value already held is skipped, so a new object
            ' created with 0 runs no hooks for its key.
            If _ID_COMENTARIO <> value Then
                OnID_COMENTARIOChanging(value)
                ReportPropertyChanging("ID_COMENTARIO")
                ' For Integer keys, SetValidValue has nothing to reject. The rule against changing
                ' keys is enforced by the tracker on attached entities, not here.
                _ID_COMENTARIO = StructuralObject.SetValidValue(value)
                ReportPropertyChanged("ID_COMENTARIO")
                OnID_COMENTARIOChanged()
            End If
        End Set
    End Property
    Private _ID_COMENTARIO As Integer
    Partial Private Sub OnID_COMENTARIOChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnID_COMENTARIOChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property ID_USUARIO() As Integer
        Get
            Return _ID_USUARIO
        End Get
        Set(ByVal value As Integer)
            ' ID_USUARIO is not a key, so it has no equality guard and may change on a tracked
            ' entity. Each write reports a change even when the number stays the same.
            OnID_USUARIOChanging(value)
            ReportPropertyChanging("ID_USUARIO")
            _ID_USUARIO = StructuralObject.SetValidValue(value)
            ReportPropertyChanged("ID_USUARIO")
            OnID_USUARIOChanged()
        End Set
    End Property
    Private _ID_USUARIO As Integer
    Partial Private Sub OnID_USUARIOChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnID_USUARIOChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property DS_COMENTARIO() As String
        Get
            Return _DS_COMENTARIO
        End Get
        Set(ByVal value As String)
            OnDS_COMENTARIOChanging(value)
            ReportPropertyChanging("DS_COMENTARIO")
            ' Required, so a Nothing comment text throws a ConstraintException before the field
            ' changes, leaving the earlier text in place.
            _DS_COMENTARIO = StructuralObject.SetValidValue(value, False)
            ReportPropertyChanged("DS_COMENTARIO")
            OnDS_COMENTARIOChanged()
        End Set
    End Property
    Private _DS_COMENTARIO As String
    Partial Private Sub OnDS_COMENTARIOChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnDS_COMENTARIOChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <DataMemberAttribute()> _
    Public Property OB_RECORRIDO() As String
        Get
            Return _OB_RECORRIDO
        End Get
        Set(ByVal value As String)
            OnOB_RECORRIDOChanging(value)
            ReportPropertyChanging("OB_RECORRIDO")
            ' Optional, unlike DS_COMENTARIO: True lets Nothing through and stores it.
            _OB_RECORRIDO = StructuralObject.SetValidValue(value, True)
            ReportPropertyChanged("OB_RECORRIDO")
            OnOB_RECORRIDOChanged()
        End Set
    End Property
    Private _OB_RECORRIDO As String
    Partial Private Sub OnOB_RECORRIDOChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnOB_RECORRIDOChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property BO_ACTIVO() As String
        Get
            Return _BO_ACTIVO
        End Get
        Set(ByVal value As String)
            OnBO_ACTIVOChanging(value)
            ReportPropertyChanging("BO_ACTIVO")
            ' The column is required here, so Nothing throws. The value can only be changed to
            ' another string, never cleared.
            _BO_ACTIVO = StructuralObject.SetValidValue(value, False)
            ReportPropertyChanged("BO_ACTIVO")
            OnBO_ACTIVOChanged()
        End Set
    End Property
    Private _BO_ACTIVO As String
    Partial Private Sub OnBO_ACTIVOChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnBO_ACTIVOChanged()
    End Sub

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property DT_FECHA() As Date
        Get
            Return _DT_FECHA
        End Get
        Set(ByVal value As Date)
            OnDT_FECHAChanging(value)
            ReportPropertyChanging("DT_FECHA")
            ' Date is a value type, so SetValidValue has no Nothing case to reject; a DT_FECHA
            ' that was never assigned simply holds Date's default.
            _DT_FECHA = StructuralObject.SetValidValue(value)
            ReportPropertyChanged("DT_FECHA")
            OnDT_FECHAChanged()
        End Set
    End Property
    Private _DT_FECHA As Date
    Partial Private Sub OnDT_FECHAChanging(ByVal value As Date)
    End Sub
    Partial Private Sub OnDT_FECHAChanged()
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
            ' DT_FECBAJA is optional, unlike DT_FECHA, so Nothing is stored as is.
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
            ' The audit user and date fields are optional and are filled only by whoever assigns
            ' them; no setter here stamps them.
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
            ' DT_FECMOD is not updated automatically when other properties change; it stays as
            ' last assigned.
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
    <EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_COMENTARIO_USUARIO", "USUARIO")> _
    Public Property USUARIO() As USUARIO
        Get
            ' Reads the Value of the single reference for the user role. It is Nothing when no
            ' user is related. Because dbConnection enables lazy loading, reading it on an
            ' attached comment can load the user from the database.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "USUARIO").Value
        End Get
        Set(ByVal value As USUARIO)
            ' Assigning Value changes the relationship rather than writing ID_USUARIO directly,
            ' and assigning Nothing removes the related user.
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "USUARIO").Value = value
        End Set
    End Property

    ''' <summary>
    ''' Aucune documentation de propriété n'est disponible.
    ''' </summary>
    <BrowsableAttribute(False)> _
    <DataMemberAttribute()> _
    Public Property USUARIOReference() As EntityReference(Of USUARIO)
        Get
            ' Exposes the EntityReference itself, which is needed for an explicit Load, an
            ' IsLoaded check, or setting EntityKey without fetching the user. Browsable(False)
            ' keeps it out of designer property grids.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "USUARIO")
        End Get
        Set(ByVal value As EntityReference(Of USUARIO))
            ' As with the collections, the setter only initializes the reference object for the
            ' relationship, which serializers need when rebuilding the entity; Nothing is ignored.
            If value IsNot Nothing Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of USUARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "USUARIO", value)
            End If
        End Set
    End Property

    #End Region

End Class
