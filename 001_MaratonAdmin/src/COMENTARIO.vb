' Maps the COMENTARIO entity of MaratonModel to an Entity Framework EntityObject. It holds one
' comment with its author id, text, active flag, date, an optional OB_RECORRIDO string and four
' optional audit fields. Each scalar setter runs the same sequence: the partial Changing hook,
' then ReportPropertyChanging so the change tracker sees the old value, then the store through
' StructuralObject.SetValidValue, then ReportPropertyChanged, then the partial Changed hook. The
' USUARIO navigation properties keep no field of their own. They read and write through the
' RelationshipManager owned by the EntityObject base, using the association FK_COMENTARIO_USUARIO
' and the role USUARIO.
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
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="COMENTARIO")>  _
<DataContractAttribute(IsReference:=true)>  _
<Serializable()>  _
Partial Public Class COMENTARIO
    Inherits EntityObject
    
    #Region "Factory Method"
    
    ''' <summary>
    ''' Create a new COMENTARIO object.
    ''' </summary>
    ''' <param name="iD_COMENTARIO">Initial value of the ID_COMENTARIO property.</param>
    ''' <param name="iD_USUARIO">Initial value of the ID_USUARIO property.</param>
    ''' <param name="dS_COMENTARIO">Initial value of the DS_COMENTARIO property.</param>
    ''' <param name="bO_ACTIVO">Initial value of the BO_ACTIVO property.</param>
    ''' <param name="dT_FECHA">Initial value of the DT_FECHA property.</param>
    Public Shared Function CreateCOMENTARIO(ByVal iD_COMENTARIO As Global.System.Int32, ByVal iD_USUARIO As Global.System.Int32, ByVal dS_COMENTARIO As Global.System.String, ByVal bO_ACTIVO As Global.System.String, ByVal dT_FECHA As Global.System.DateTime) As COMENTARIO
        ' Assigns through the public setters rather than the backing fields, so each value gets
        ' the same checks and notifications as a later edit. For example, a Nothing dS_COMENTARIO
        ' or bO_ACTIVO makes SetValidValue throw a ConstraintException, and no object is returned.
        ' A new instance already has ID_COMENTARIO = 0, so passing iD_COMENTARIO = 0 skips that
        ' setter's body and raises no change events.
        Dim cOMENTARIO As COMENTARIO = New COMENTARIO()
        cOMENTARIO.ID_COMENTARIO = iD_COMENTARIO
        cOMENTARIO.ID_USUARIO = iD_USUARIO
        cOMENTARIO.DS_COMENTARIO = dS_COMENTARIO
        cOMENTARIO.BO_ACTIVO = bO_ACTIVO
        cOMENTARIO.DT_FECHA = dT_FECHA
        Return cOMENTARIO
    End Function

    #End Region
    
    #Region "Primitive Properties"
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property ID_COMENTARIO() As Global.System.Int32
        Get
            Return Me._ID_COMENTARIO
        End Get
        Set
            ' Only the key property compares before writing. On a tracked entity, reporting a
            ' change to a key member can raise an InvalidOperationException, so reassigning the
            ' same id (for example 7 to 7) is a no-op rather than an error.
            If (Me._ID_COMENTARIO <> value) Then
                Me.OnID_COMENTARIOChanging(value)
                ' Called before the field is written so the tracker can still read the current
                ' value as the original. Moving it after the assignment would lose the old value.
                Me.ReportPropertyChanging("ID_COMENTARIO")
                Me._ID_COMENTARIO = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ID_COMENTARIO")
                Me.OnID_COMENTARIOChanged()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Backing field for the entity key; it holds 0 on a new instance until the setter assigns it.
    ''' </summary>
    Private _ID_COMENTARIO As Global.System.Int32
    Partial Private Sub OnID_COMENTARIOChanging(ByVal value As Global.System.Int32)
    End Sub
    Partial Private Sub OnID_COMENTARIOChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property ID_USUARIO() As Global.System.Int32
        Get
            Return Me._ID_USUARIO
        End Get
        Set
            ' Unlike the key setter, this one has no equality check, so assigning the value it
            ' already holds still runs both hooks and both reports. Nothing in this class copies
            ' this id to or from USUARIOReference.
            Me.OnID_USUARIOChanging(value)
            Me.ReportPropertyChanging("ID_USUARIO")
            Me._ID_USUARIO = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("ID_USUARIO")
            Me.OnID_USUARIOChanged()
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
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property DS_COMENTARIO() As Global.System.String
        Get
            Return Me._DS_COMENTARIO
        End Get
        Set
            Me.OnDS_COMENTARIOChanging(value)
            Me.ReportPropertyChanging("DS_COMENTARIO")
            ' The false argument marks the property as required: SetValidValue throws a
            ' ConstraintException for Nothing, so the field is never left at Nothing by this
            ' setter.
            Me._DS_COMENTARIO = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("DS_COMENTARIO")
            Me.OnDS_COMENTARIOChanged()
        End Set
    End Property
    Private _DS_COMENTARIO As Global.System.String
    Partial Private Sub OnDS_COMENTARIOChanging(ByVal value As Global.System.String)
    End Sub
    Partial Private Sub OnDS_COMENTARIOChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true)>  _
    <DataMemberAttribute()>  _
    Public Property OB_RECORRIDO() As Global.System.String
        Get
            Return Me._OB_RECORRIDO
        End Get
        Set
            Me.OnOB_RECORRIDOChanging(value)
            Me.ReportPropertyChanging("OB_RECORRIDO")
            ' True lets Nothing through, matching IsNullable:=true on the attribute. The factory
            ' method never sets this property, so it reads Nothing until something assigns it.
            Me._OB_RECORRIDO = StructuralObject.SetValidValue(value, true)
            Me.ReportPropertyChanged("OB_RECORRIDO")
            Me.OnOB_RECORRIDOChanged()
        End Set
    End Property
    Private _OB_RECORRIDO As Global.System.String
    Partial Private Sub OnOB_RECORRIDOChanging(ByVal value As Global.System.String)
    End Sub
    Partial Private Sub OnOB_RECORRIDOChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property BO_ACTIVO() As Global.System.String
        Get
            Return Me._BO_ACTIVO
        End Get
        Set
            Me.OnBO_ACTIVOChanging(value)
            Me.ReportPropertyChanging("BO_ACTIVO")
            ' BO_ACTIVO is typed as String, not Boolean, and is required. Nothing here limits
            ' which strings it accepts.
            Me._BO_ACTIVO = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("BO_ACTIVO")
            Me.OnBO_ACTIVOChanged()
        End Set
    End Property
    Private _BO_ACTIVO As Global.System.String
    Partial Private Sub OnBO_ACTIVOChanging(ByVal value As Global.System.String)
    End Sub
    Partial Private Sub OnBO_ACTIVOChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property DT_FECHA() As Global.System.DateTime
        Get
            Return Me._DT_FECHA
        End Get
        Set
            Me.OnDT_FECHAChanging(value)
            Me.ReportPropertyChanging("DT_FECHA")
            ' DateTime is a value type and cannot be Nothing, so SetValidValue takes no
            ' nullability argument here and returns the value as given. An instance built with New
            ' rather than the factory keeps DateTime.MinValue.
            Me._DT_FECHA = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("DT_FECHA")
            Me.OnDT_FECHAChanged()
        End Set
    End Property
    Private _DT_FECHA As Global.System.DateTime
    Partial Private Sub OnDT_FECHAChanging(ByVal value As Global.System.DateTime)
    End Sub
    Partial Private Sub OnDT_FECHAChanged()
    End Sub
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true)>  _
    <DataMemberAttribute()>  _
    Public Property DT_FECBAJA() As Global.System.Nullable(Of Global.System.DateTime)
        Get
            Return Me._DT_FECBAJA
        End Get
        Set
            Me.OnDT_FECBAJAChanging(value)
            Me.ReportPropertyChanging("DT_FECBAJA")
            ' Nullable(Of DateTime) lets this field hold no value, as IsNullable:=true also
            ' declares. HasValue stays False until a date is assigned.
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
    <EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_COMENTARIO_USUARIO", "USUARIO")>  _
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute()>  _
    Public Property USUARIO() As USUARIO
        Get
            ' Reads through the base class's RelationshipManager; the association and role strings
            ' must match the model or the lookup fails at run time. XmlIgnore and SoapIgnore keep
            ' XML serializers off this link. DataMember, together with IsReference on the class,
            ' lets the data-contract serializer include it without looping on shared objects.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "USUARIO").Value
        End Get
        Set
            ' Setting Value changes the relationship held by the RelationshipManager, not a field
            ' of this object. Assigning Nothing removes the link.
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "USUARIO").Value = value
        End Set
    End Property
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property USUARIOReference() As EntityReference(Of USUARIO)
        Get
            ' Exposes the EntityReference itself, which callers need for what the plain USUARIO
            ' property cannot do, such as Load or reading the related EntityKey.
            ' BrowsableAttribute(false) hides it from property grids.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "USUARIO")
        End Get
        Set
            ' A Nothing value is ignored, so this setter can only wire in a reference, never clear
            ' one. The data-contract serializer calls it when rebuilding a COMENTARIO, and
            ' InitializeRelatedReference attaches the deserialized reference.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of USUARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "USUARIO", value)
            End If
        End Set
    End Property

    #End Region

End Class
