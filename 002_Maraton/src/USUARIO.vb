' Maps one user row of the MaratonModel conceptual model onto an Entity Framework EntityObject, so
' the ObjectContext can track, load and save it. Every scalar setter brackets the field write with
' ReportPropertyChanging and ReportPropertyChanged so the change tracker records the edit. Related
' CENTRO, COMENTARIO and INSCRIPCION objects are not held in fields here; they are fetched from
' the RelationshipManager on each access by relationship and role name. CreateUSUARIO fills the
' key and every non-nullable column, and leaves the nullable centre and audit columns at Nothing
' until they are set.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

''' <summary>
''' No Metadata Documentation available.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="USUARIO"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Partial Public Class USUARIO
    Inherits EntityObject
    #Region "Factory Method"
    
    '''<summary>
    ''' Create a new USUARIO object.
    '''</summary>
    '''<param name="iD_USUARIO">Initial value of the ID_USUARIO property.</param>
    '''<param name="dS_NOMBRE">Initial value of the DS_NOMBRE property.</param>
    '''<param name="dS_APELLIDO1">Initial value of the DS_APELLIDO1 property.</param>
    '''<param name="dS_APELLIDO2">Initial value of the DS_APELLIDO2 property.</param>
    '''<param name="dS_LOGIN">Initial value of the DS_LOGIN property.</param>
    '''<param name="dS_PASSWORD">Initial value of the DS_PASSWORD property.</param>
    '''<param name="eN_EDAD">Initial value of the EN_EDAD property.</param>
    '''<param name="cH_SEXO">Initial value of the CH_SEXO property.</param>
    '''<param name="dS_EMAIL">Initial value of the DS_EMAIL property.</param>
    Public Shared Function CreateUSUARIO(ByVal iD_USUARIO As Integer, ByVal dS_NOMBRE As String, ByVal dS_APELLIDO1 As String, ByVal dS_APELLIDO2 As String, ByVal dS_LOGIN As String, ByVal dS_PASSWORD As String, ByVal eN_EDAD As Integer, ByVal cH_SEXO As String, ByVal dS_EMAIL As String) As USUARIO
        ' Builds a detached object through the public setters, so each value passes the same null
        ' checks as later edits. Any Nothing string among the eight string arguments makes
        ' SetValidValue throw, and no object is returned. ID_CENTRO, DT_FECBAJA, DS_USUALTA,
        ' DT_FECALTA, DS_USUMOD and DT_FECMOD stay Nothing.
        Dim uSUARIO As USUARIO = New USUARIO()
        ' A fresh object holds 0 in _ID_USUARIO, so passing iD_USUARIO = 0 fails the setter's
        ' inequality test and raises no change events; passing 7 stores 7 and reports the change.
        uSUARIO.ID_USUARIO = iD_USUARIO
        uSUARIO.DS_NOMBRE = dS_NOMBRE
        uSUARIO.DS_APELLIDO1 = dS_APELLIDO1
        uSUARIO.DS_APELLIDO2 = dS_APELLIDO2
        uSUARIO.DS_LOGIN = dS_LOGIN
        uSUARIO.DS_PASSWORD = dS_PASSWORD
        uSUARIO.EN_EDAD = eN_EDAD
        uSUARIO.CH_SEXO = cH_SEXO
        uSUARIO.DS_EMAIL = dS_EMAIL
        Return uSUARIO
    End Function
    
#End Region

    #Region "Primitive Properties"
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property ID_USUARIO() As Integer
        Get
            Return Me._ID_USUARIO
        End Get
        Set
            ' Only key properties carry this guard. Entity Framework throws when a key of a
            ' tracked entity is reported as changing, so writing back the value it already has
            ' must not reach ReportPropertyChanging.
            If (Me._ID_USUARIO <> value) Then
                Me.ReportPropertyChanging("ID_USUARIO")
                ' For a non-nullable Integer, SetValidValue returns the value unchanged; any
                ' Integer, including 0 and negatives, is accepted.
                Me._ID_USUARIO = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ID_USUARIO")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Backing field for the entity key; it defaults to 0 until the factory or a setter assigns it.
    ''' </summary>
    Private _ID_USUARIO As Integer
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property ID_CENTRO() As Nullable(Of Integer)
        Get
            Return Me._ID_CENTRO
        End Get
        Set
            ' Unlike the key, this setter has no equality check, so assigning the same value, even
            ' Nothing, still reports a change to the tracker.
            Me.ReportPropertyChanging("ID_CENTRO")
            ' Nothing is a valid value here, matching IsNullable:=true on the attribute.
            Me._ID_CENTRO = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("ID_CENTRO")
        End Set
    End Property
    Private _ID_CENTRO As Nullable(Of Integer)
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property DS_NOMBRE() As String
        Get
            Return Me._DS_NOMBRE
        End Get
        Set
            Me.ReportPropertyChanging("DS_NOMBRE")
            ' With isNullable false, SetValidValue throws a ConstraintException when value is
            ' Nothing. ReportPropertyChanging has already run by then, but ReportPropertyChanged
            ' never runs and the field keeps its old value.
            Me._DS_NOMBRE = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("DS_NOMBRE")
        End Set
    End Property
    Private _DS_NOMBRE As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property DS_APELLIDO1() As String
        Get
            Return Me._DS_APELLIDO1
        End Get
        Set
            Me.ReportPropertyChanging("DS_APELLIDO1")
            ' Same rule as DS_NOMBRE: an empty string is accepted, but Nothing throws after the
            ' changing notification.
            Me._DS_APELLIDO1 = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("DS_APELLIDO1")
        End Set
    End Property
    Private _DS_APELLIDO1 As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property DS_APELLIDO2() As String
        Get
            Return Me._DS_APELLIDO2
        End Get
        Set
            Me.ReportPropertyChanging("DS_APELLIDO2")
            Me._DS_APELLIDO2 = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("DS_APELLIDO2")
        End Set
    End Property
    Private _DS_APELLIDO2 As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property DS_LOGIN() As String
        Get
            Return Me._DS_LOGIN
        End Get
        Set
            Me.ReportPropertyChanging("DS_LOGIN")
            ' The stored login is not checked for length, case or uniqueness here; only Nothing is
            ' rejected.
            Me._DS_LOGIN = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("DS_LOGIN")
        End Set
    End Property
    Private _DS_LOGIN As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property DS_PASSWORD() As String
        Get
            Return Me._DS_PASSWORD
        End Get
        Set
            Me.ReportPropertyChanging("DS_PASSWORD")
            Me._DS_PASSWORD = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("DS_PASSWORD")
        End Set
    End Property
    Private _DS_PASSWORD As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property EN_EDAD() As Integer
        Get
            Return Me._EN_EDAD
        End Get
        Set
            Me.ReportPropertyChanging("EN_EDAD")
            ' No range check is applied, so an age such as -1 or 0 is stored as given.
            Me._EN_EDAD = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("EN_EDAD")
        End Set
    End Property
    Private _EN_EDAD As Integer
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property CH_SEXO() As String
        Get
            Return Me._CH_SEXO
        End Get
        Set
            Me.ReportPropertyChanging("CH_SEXO")
            ' Any non-null string is accepted, whatever its length, so a value longer than one
            ' character is not rejected here.
            Me._CH_SEXO = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("CH_SEXO")
        End Set
    End Property
    Private _CH_SEXO As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property DS_EMAIL() As String
        Get
            Return Me._DS_EMAIL
        End Get
        Set
            Me.ReportPropertyChanging("DS_EMAIL")
            Me._DS_EMAIL = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("DS_EMAIL")
        End Set
    End Property
    Private _DS_EMAIL As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property DT_FECBAJA() As Nullable(Of Date)
        Get
            Return Me._DT_FECBAJA
        End Get
        Set
            Me.ReportPropertyChanging("DT_FECBAJA")
            ' Nothing clears the date; the column is nullable, so SetValidValue lets it through.
            Me._DT_FECBAJA = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("DT_FECBAJA")
        End Set
    End Property
    Private _DT_FECBAJA As Nullable(Of Date)
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property DS_USUALTA() As String
        Get
            Return Me._DS_USUALTA
        End Get
        Set
            Me.ReportPropertyChanging("DS_USUALTA")
            ' Passing true as isNullable lets Nothing through, unlike the required strings above
            ' that pass false.
            Me._DS_USUALTA = StructuralObject.SetValidValue(value, true)
            Me.ReportPropertyChanged("DS_USUALTA")
        End Set
    End Property
    Private _DS_USUALTA As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property DT_FECALTA() As Nullable(Of Date)
        Get
            Return Me._DT_FECALTA
        End Get
        Set
            Me.ReportPropertyChanging("DT_FECALTA")
            Me._DT_FECALTA = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("DT_FECALTA")
        End Set
    End Property
    Private _DT_FECALTA As Nullable(Of Date)
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property DS_USUMOD() As String
        Get
            Return Me._DS_USUMOD
        End Get
        Set
            Me.ReportPropertyChanging("DS_USUMOD")
            Me._DS_USUMOD = StructuralObject.SetValidValue(value, true)
            Me.ReportPropertyChanged("DS_USUMOD")
        End Set
    End Property
    Private _DS_USUMOD As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property DT_FECMOD() As Nullable(Of Date)
        Get
            Return Me._DT_FECMOD
        End Get
        Set
            Me.ReportPropertyChanging("DT_FECMOD")
            Me._DT_FECMOD = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("DT_FECMOD")
        End Set
    End Property
    Private _DT_FECMOD As Nullable(Of Date)
    
    #End Region
    #Region "Navigation Properties"
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_USUARIO_CENTRO", "CENTRO"),  _
     XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute()>  _
    Public Property CENTRO() As CENTRO
        Get
            ' Reads the single related CENTRO through the RelationshipManager's EntityReference
            ' for the "CENTRO" role. It yields Nothing when no centre is attached or the reference
            ' has not been loaded.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_USUARIO_CENTRO", "CENTRO").Value
        End Get
        Set
            ' Assigning Nothing through Value removes the association, while assigning an entity
            ' links it; the relationship manager keeps both ends in step.
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_USUARIO_CENTRO", "CENTRO").Value = value
        End Set
    End Property
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property CENTROReference() As EntityReference(Of CENTRO)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of CENTRO)("MaratonModel.FK_USUARIO_CENTRO", "CENTRO")
        End Get
        Set
            ' A Nothing reference is ignored so the existing EntityReference is kept. A non-null
            ' one is attached with InitializeRelatedReference, as happens during deserialization.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of CENTRO)("MaratonModel.FK_USUARIO_CENTRO", "CENTRO", value)
            End If
        End Set
    End Property
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_COMENTARIO_USUARIO", "COMENTARIO"),  _
     XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute()>  _
    Public Property COMENTARIO() As EntityCollection(Of COMENTARIO)
        Get
            ' The collection comes from the RelationshipManager on each call, and XmlIgnore and
            ' SoapIgnore keep it out of XML and SOAP output, while DataMember keeps it in
            ' data-contract serialization.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of COMENTARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "COMENTARIO")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                ' Used to hand a deserialized collection to the relationship manager. A Nothing
                ' value is skipped so the current collection survives.
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of COMENTARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "COMENTARIO", value)
            End If
        End Set
    End Property
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_INSCRIPCION_USUARIO", "INSCRIPCION"),  _
     XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute()>  _
    Public Property INSCRIPCION() As EntityCollection(Of INSCRIPCION)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of INSCRIPCION)("MaratonModel.FK_INSCRIPCION_USUARIO", "INSCRIPCION")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                ' Follows the same rule as COMENTARIO: a Nothing value is ignored and a non-null
                ' collection is registered under the "INSCRIPCION" role of FK_INSCRIPCION_USUARIO.
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of INSCRIPCION)("MaratonModel.FK_INSCRIPCION_USUARIO", "INSCRIPCION", value)
            End If
        End Set
    End Property
    
#End Region
End Class
