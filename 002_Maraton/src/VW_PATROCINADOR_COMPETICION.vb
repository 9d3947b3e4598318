' Exposes the VW_PATROCINADOR_COMPETICION view of MaratonModel as an Entity Framework
' EntityObject. Four columns form the composite key: ID_PATROCINADOR, DS_TITULO, DS_PATROCINADOR
' and ID_COMPETICION. The logo bytes and audit dates and user strings are nullable, non-key
' columns. Key setters skip equal values before notifying the change tracker, while the other
' setters always report a change. The factory sets only the four key columns.
Option Strict On
Option Explicit On

Imports System
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

''' <summary>
''' No Metadata Documentation available.
''' </summary>
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="VW_PATROCINADOR_COMPETICION"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Partial Public Class VW_PATROCINADOR_COMPETICION
    Inherits EntityObject
    #Region "Factory Method"
    
    '''<summary>
    ''' Create a new VW_PATROCINADOR_COMPETICION object.
    '''</summary>
    '''<param name="iD_PATROCINADOR">Initial value of the ID_PATROCINADOR property.</param>
    '''<param name="dS_TITULO">Initial value of the DS_TITULO property.</param>
    '''<param name="dS_PATROCINADOR">Initial value of the DS_PATROCINADOR property.</param>
    '''<param name="iD_COMPETICION">Initial value of the ID_COMPETICION property.</param>
    Public Shared Function CreateVW_PATROCINADOR_COMPETICION(ByVal iD_PATROCINADOR As Integer, ByVal dS_TITULO As String, ByVal dS_PATROCINADOR As String, ByVal iD_COMPETICION As Integer) As VW_PATROCINADOR_COMPETICION
        ' Only the key columns are taken. OB_LOGOTIPO and the audit fields remain Nothing until
        ' assigned.
        Dim vW_PATROCINADOR_COMPETICION As VW_PATROCINADOR_COMPETICION = New VW_PATROCINADOR_COMPETICION()
        vW_PATROCINADOR_COMPETICION.ID_PATROCINADOR = iD_PATROCINADOR
        vW_PATROCINADOR_COMPETICION.DS_TITULO = dS_TITULO
        vW_PATROCINADOR_COMPETICION.DS_PATROCINADOR = dS_PATROCINADOR
        vW_PATROCINADOR_COMPETICION.ID_COMPETICION = iD_COMPETICION
        Return vW_PATROCINADOR_COMPETICION
    End Function
    
#End Region

    #Region "Primitive Properties"
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property ID_PATROCINADOR() As Integer
        Get
            Return Me._ID_PATROCINADOR
        End Get
        Set
            ' Guarded so that reassigning the current key value never reaches
            ' ReportPropertyChanging, which throws on key changes of a tracked entity.
            If (Me._ID_PATROCINADOR <> value) Then
                Me.ReportPropertyChanging("ID_PATROCINADOR")
                Me._ID_PATROCINADOR = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ID_PATROCINADOR")
            End If
        End Set
    End Property
    Private _ID_PATROCINADOR As Integer
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property DS_TITULO() As String
        Get
            Return Me._DS_TITULO
        End Get
        Set
            ' VB treats Nothing and "" as equal here. Assigning "" to a fresh object therefore
            ' leaves the field Nothing and skips SetValidValue, which would otherwise reject
            ' Nothing.
            If (Me._DS_TITULO <> value) Then
                Me.ReportPropertyChanging("DS_TITULO")
                Me._DS_TITULO = StructuralObject.SetValidValue(value, false)
                Me.ReportPropertyChanged("DS_TITULO")
            End If
        End Set
    End Property
    Private _DS_TITULO As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property DS_PATROCINADOR() As String
        Get
            Return Me._DS_PATROCINADOR
        End Get
        Set
            ' Same guard as DS_TITULO. A non-empty name differing from the stored one passes
            ' through SetValidValue with isNullable false and is reported.
            If (Me._DS_PATROCINADOR <> value) Then
                Me.ReportPropertyChanging("DS_PATROCINADOR")
                Me._DS_PATROCINADOR = StructuralObject.SetValidValue(value, false)
                Me.ReportPropertyChanged("DS_PATROCINADOR")
            End If
        End Set
    End Property
    Private _DS_PATROCINADOR As String
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property OB_LOGOTIPO() As Byte()
        Get
            ' This is the only getter here that routes its field through
            ' StructuralObject.GetValidValue rather than returning it directly.
            Return StructuralObject.GetValidValue(Me._OB_LOGOTIPO)
        End Get
        Set
            ' The setter has no equality check, so assigning the same array, or Nothing again,
            ' still reports a change; isNullable true lets Nothing clear the logo.
            Me.ReportPropertyChanging("OB_LOGOTIPO")
            Me._OB_LOGOTIPO = StructuralObject.SetValidValue(value, true)
            Me.ReportPropertyChanged("OB_LOGOTIPO")
        End Set
    End Property
    Private _OB_LOGOTIPO() As Byte
    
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
            ' Nullable date; Nothing is accepted and a change is reported on every assignment.
            Me.ReportPropertyChanging("DT_FECBAJA")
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
            ' Accepts Nothing because isNullable is true; empty and null names are both stored as
            ' given.
            Me.ReportPropertyChanging("DS_USUALTA")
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
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property ID_COMPETICION() As Integer
        Get
            Return Me._ID_COMPETICION
        End Get
        Set
            ' ID_COMPETICION is declared last but is still a key part, so its setter keeps the
            ' same guard as the other three key columns.
            If (Me._ID_COMPETICION <> value) Then
                Me.ReportPropertyChanging("ID_COMPETICION")
                Me._ID_COMPETICION = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ID_COMPETICION")
            End If
        End Set
    End Property
    Private _ID_COMPETICION As Integer
    
    #End Region
    #Region "Navigation Properties"
    
#End Region
End Class
