' Maps the MaratonModel entity PREMIO, keyed by ID_PREMIO, onto an EntityObject with two required
' strings, an optional byte array, a required date and nullable user and date columns. Each setter
' brackets its field write with ReportPropertyChanging and ReportPropertyChanged, and wraps both
' with the partial Changing and Changed hooks. Unlike the two other entities, it declares no
' navigation properties, so no relationship to them is reachable from this class.
Imports System.Runtime.Serialization
Imports System.Data.Objects.DataClasses

''' <summary>
''' The namespace and name in EdmEntityType must match the conceptual model. IsReference True makes
''' the data contract serializer keep object identity for PREMIO instances.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="PREMIO"), _
Serializable(), _
DataContract(IsReference:=True)> _
Public Class PREMIO
    Inherits EntityObject

#Region "Factory Method"

    ''' <summary>
    ''' Crear un objeto PREMIO
    ''' </summary>
    ''' <param name="iD_PREMIO">Valor inicial de la propiedad ID_PREMIO</param>
    ''' <param name="dS_TITULO">Valor inicial de la propiedad DS_TITULO</param>
    ''' <param name="dS_PREMIO">Valor inicial de la propiedad DS_PREMIO</param>
    ''' <param name="dT_FECHA">Valor inicial de la propiedad DT_FECHA</param>
    Public Shared Function CreatePREMIO(ByVal iD_PREMIO As Global.System.Int32, ByVal dS_TITULO As Global.System.String, ByVal dS_PREMIO As Global.System.String, ByVal dT_FECHA As Global.System.DateTime) As PREMIO
        ' The factory requires four values because ID_PREMIO, DS_TITULO, DS_PREMIO and DT_FECHA
        ' are all declared non-nullable. A Nothing string makes the call throw before an entity is
        ' returned.
        Dim entidad As New PREMIO()
        entidad.ID_PREMIO = iD_PREMIO
        entidad.DS_TITULO = dS_TITULO
        entidad.DS_PREMIO = dS_PREMIO
        entidad.DT_FECHA = dT_FECHA
        Return entidad
    End Function

#End Region

#Region "Primitive Properties"

    ''' <summary>
    '''No hay documentación de propiedad disponible.
    ''' </summary>
    <EdmScalarProperty(EntityKeyProperty:=True, IsNullable:=False), _
    DataMember()> _
    Public Property ID_PREMIO() As Global.System.Int32
        Get
            Return Me._ID_PREMIO
        End Get
        Set(ByVal value As Global.System.Int32)
            ' Setting the key to the value it already holds is skipped entirely. For example,
            ' CreatePREMIO(0, ...) raises no events for ID_PREMIO on a new object. A real change
            ' on a tracked entity is rejected during ReportPropertyChanging.
            If (Me._ID_PREMIO <> value) Then
                Me.OnID_PREMIOChanging(value)
                Me.ReportPropertyChanging("ID_PREMIO")
                Me._ID_PREMIO = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ID_PREMIO")
                Me.OnID_PREMIOChanged()
            End If
        End Set
    End Property
    Private _ID_PREMIO As Global.System.Int32
    Partial Private Sub OnID_PREMIOChanging(ByVal value As Global.System.Int32)
    End Sub
    Partial Private Sub OnID_PREMIOChanged()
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
            ' There is no equality check here, so reassigning the same title still marks the
            ' property as changed.
            Me.OnDS_TITULOChanging(value)
            Me.ReportPropertyChanging("DS_TITULO")
            ' False makes SetValidValue throw a ConstraintException for Nothing, leaving the old
            ' field value untouched; an empty string is stored.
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
    Public Property DS_PREMIO() As Global.System.String
        Get
            Return Me._DS_PREMIO
        End Get
        Set(ByVal value As Global.System.String)
            Me.OnDS_PREMIOChanging(value)
            Me.ReportPropertyChanging("DS_PREMIO")
            ' Same non-nullable rule as DS_TITULO.
            Me._DS_PREMIO = StructuralObject.SetValidValue(value, False)
            Me.ReportPropertyChanged("DS_PREMIO")
            Me.OnDS_PREMIOChanged()
        End Set
    End Property
    Private _DS_PREMIO As Global.System.String
    Partial Private Sub OnDS_PREMIOChanging(ByVal value As Global.System.String)
    End Sub
    Partial Private Sub OnDS_PREMIOChanged()
    End Sub

    ''' <summary>
    '''No hay documentación de propiedad disponible.
    ''' </summary>
    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=True), _
    DataMember()> _
    Public Property OB_PREMIO() As Global.System.Byte()
        Get
            ' Like OB_LOGOTIPO in PATROCINADOR, this byte array getter goes through GetValidValue
            ' instead of returning the field directly. An unset field gives Nothing.
            Return StructuralObject.GetValidValue(Me._OB_PREMIO)
        End Get
        Set(ByVal value As Global.System.Byte())
            Me.OnOB_PREMIOChanging(value)
            Me.ReportPropertyChanging("OB_PREMIO")
            ' True accepts Nothing, which clears the stored bytes.
            Me._OB_PREMIO = StructuralObject.SetValidValue(value, True)
            Me.ReportPropertyChanged("OB_PREMIO")
            Me.OnOB_PREMIOChanged()
        End Set
    End Property
    Private _OB_PREMIO As Global.System.Byte()
    Partial Private Sub OnOB_PREMIOChanging(ByVal value As Global.System.Byte())
    End Sub
    Partial Private Sub OnOB_PREMIOChanged()
    End Sub

    ''' <summary>
    '''No hay documentación de propiedad disponible.
    ''' </summary>
    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=False), _
    DataMember()> _
    Public Property DT_FECHA() As Global.System.DateTime
        Get
            ' DT_FECHA is a plain DateTime, so it can never be Nothing. An entity built with New
            ' PREMIO() instead of the factory holds DateTime.MinValue here until it is assigned.
            Return Me._DT_FECHA
        End Get
        Set(ByVal value As Global.System.DateTime)
            Me.OnDT_FECHAChanging(value)
            Me.ReportPropertyChanging("DT_FECHA")
            ' This overload does no null check, because a DateTime value cannot be Nothing.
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
            ' DS_USUALTA and DS_USUMOD are nullable strings, and no code in this class fills them,
            ' so they stay Nothing unless assigned.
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
            ' DT_FECALTA and DT_FECMOD are nullable dates, stored as given, including Nothing.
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
            ' True lets Nothing through, as for DS_USUALTA.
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
            ' Same nullable date handling as DT_FECALTA. This is the last scalar setter, and each
            ' setter follows the same five-step order.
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

End Class
