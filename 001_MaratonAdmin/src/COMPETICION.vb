' Maps the COMPETICION entity of MaratonModel to an Entity Framework EntityObject: a key, title,
' description, date, an optional OB_RECORRIDO string and four optional audit fields. Every scalar
' setter follows one order: Changing hook, ReportPropertyChanging, SetValidValue,
' ReportPropertyChanged, Changed hook. Only the ID_COMPETICION setter skips that sequence when the
' value is unchanged. The two navigation properties return the many-side collections of the
' FK_INSCRIPCION_COMPETICION and FK_PATROCINADOR_COMPETICION_COMPETICION associations, kept by the
' base class's RelationshipManager. The INSCRIPCION collection is the opposite end of the
' COMPETICION reference that INSCRIPCION declares under the same association name.
Option Strict On
Option Explicit On

Imports System
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

''' <summary>
''' No Metadoc available.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="COMPETICION")>  _
<DataContractAttribute(IsReference:=true)>  _
<Serializable()>  _
Partial Public Class COMPETICION
    Inherits EntityObject
    
    #Region "Factory Method"
    
    ''' <summary>
    ''' Create a new COMPETICION object.
    ''' </summary>
    ''' <param name="iD_COMPETICION">Initial value of the ID_COMPETICION property.</param>
    ''' <param name="dS_TITULO">Initial value of the DS_TITULO property.</param>
    ''' <param name="dS_COMPETICION">Initial value of the DS_COMPETICION property.</param>
    ''' <param name="dT_FECHA">Initial value of the DT_FECHA property.</param>
    Public Shared Function CreateCOMPETICION(ByVal iD_COMPETICION As Global.System.Int32, ByVal dS_TITULO As Global.System.String, ByVal dS_COMPETICION As Global.System.String, ByVal dT_FECHA As Global.System.DateTime) As COMPETICION
        ' Only the four non-nullable properties are set. A Nothing dS_TITULO or dS_COMPETICION
        ' makes that setter throw a ConstraintException, so the call fails instead of returning a
        ' half-filled object. Example: CreateCOMPETICION(3, "Title", "Text", d) returns an
        ' instance whose OB_RECORRIDO and audit fields are all Nothing.
        Dim cOMPETICION As COMPETICION = New COMPETICION()
        cOMPETICION.ID_COMPETICION = iD_COMPETICION
        cOMPETICION.DS_TITULO = dS_TITULO
        cOMPETICION.DS_COMPETICION = dS_COMPETICION
        cOMPETICION.DT_FECHA = dT_FECHA
        Return cOMPETICION
    End Function

    #End Region
    
    #Region "Primitive Properties"
    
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
            ' The key setter tests for a change first, since reporting a change to a key member of
            ' a tracked entity can throw. Assigning 0 to a fresh instance, whose field is already
            ' 0, does nothing at all.
            If (Me._ID_COMPETICION <> value) Then
                Me.OnID_COMPETICIONChanging(value)
                ' Runs before the write so the change tracker still sees the old value as the
                ' original. The Changing hook before it can throw to reject a value before
                ' anything is reported.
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
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property DS_TITULO() As Global.System.String
        Get
            Return Me._DS_TITULO
        End Get
        Set
            Me.OnDS_TITULOChanging(value)
            Me.ReportPropertyChanging("DS_TITULO")
            ' Required string: false tells SetValidValue to throw a ConstraintException for
            ' Nothing. No length or content check is made here.
            Me._DS_TITULO = StructuralObject.SetValidValue(value, false)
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
    ''' No Metadoc available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false)>  _
    <DataMemberAttribute()>  _
    Public Property DS_COMPETICION() As Global.System.String
        Get
            Return Me._DS_COMPETICION
        End Get
        Set
            Me.OnDS_COMPETICIONChanging(value)
            Me.ReportPropertyChanging("DS_COMPETICION")
            ' Same required-string rule as DS_TITULO. The check runs when the property is
            ' assigned, not at save time, so the exception surfaces at the line that sets it.
            Me._DS_COMPETICION = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("DS_COMPETICION")
            Me.OnDS_COMPETICIONChanged()
        End Set
    End Property
    Private _DS_COMPETICION As Global.System.String
    Partial Private Sub OnDS_COMPETICIONChanging(ByVal value As Global.System.String)
    End Sub
    Partial Private Sub OnDS_COMPETICIONChanged()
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
            ' DT_FECHA is non-nullable, so an instance made with New and never assigned keeps
            ' DateTime.MinValue here.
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
    Public Property OB_RECORRIDO() As Global.System.String
        Get
            Return Me._OB_RECORRIDO
        End Get
        Set
            Me.OnOB_RECORRIDOChanging(value)
            Me.ReportPropertyChanging("OB_RECORRIDO")
            ' Optional string; true lets Nothing through, and the value is stored as given with no
            ' parsing.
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
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true)>  _
    <DataMemberAttribute()>  _
    Public Property DS_USUALTA() As Global.System.String
        Get
            Return Me._DS_USUALTA
        End Get
        Set
            Me.OnDS_USUALTAChanging(value)
            Me.ReportPropertyChanging("DS_USUALTA")
            ' The audit pairs DS_USUALTA/DT_FECALTA and DS_USUMOD/DT_FECMOD are plain optional
            ' values; nothing in this class fills them.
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
    <EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_INSCRIPCION_COMPETICION", "INSCRIPCION")>  _
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute()>  _
    Public Property INSCRIPCION() As EntityCollection(Of INSCRIPCION)
        Get
            ' Returns the EntityCollection held by the RelationshipManager for this end of the
            ' association. Adding an INSCRIPCION to it links that registration to this
            ' competition, and relationship fixup sets the INSCRIPCION's COMPETICION reference to
            ' match.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of INSCRIPCION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "INSCRIPCION")
        End Get
        Set
            ' Nothing is ignored, so the collection cannot be replaced with Nothing. A non-Nothing
            ' value goes to InitializeRelatedCollection, which is the path the data-contract
            ' serializer takes when it rebuilds the entity with this DataMember collection.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of INSCRIPCION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "INSCRIPCION", value)
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' No Metadoc available.
    ''' </summary>
    <EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_PATROCINADOR_COMPETICION_COMPETICION", "PATROCINADOR_COMPETICION")>  _
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute()>  _
    Public Property PATROCINADOR_COMPETICION() As EntityCollection(Of PATROCINADOR_COMPETICION)
        Get
            ' Same pattern for the second association. The association string and the role name
            ' PATROCINADOR_COMPETICION must match the model or the lookup fails at run time.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of PATROCINADOR_COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_COMPETICION", "PATROCINADOR_COMPETICION")
        End Get
        Set
            ' As with INSCRIPCION, a Nothing value is skipped instead of clearing this collection.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of PATROCINADOR_COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_COMPETICION", "PATROCINADOR_COMPETICION", value)
            End If
        End Set
    End Property

    #End Region

End Class
