Imports System.ComponentModel
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization


'''<summary>
'''There are no comments for Maraton.COMENTARIO in the schema.
'''</summary>
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="COMENTARIO"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Public Class COMENTARIO
    Inherits EntityObject
    
    '''<summary>
    '''Create a COMENTARIO object.
    '''</summary>
    '''<param name="iD_COMENTARIO">Initial value of ID_COMENTARIO.</param>
    '''<param name="bO_ACTIVO">Initial value of BO_ACTIVO.</param>
    Public Shared Function CreateCOMENTARIO(ByVal iD_COMENTARIO As Integer, ByVal dS_COMENTARIO As String, ByVal bO_ACTIVO As String, ByVal dT_FECHA As Date) As COMENTARIO
        Dim COMENTARIO As COMENTARIO = New COMENTARIO()
        COMENTARIO.ID_COMENTARIO = iD_COMENTARIO
        COMENTARIO.DS_COMENTARIO = dS_COMENTARIO
        COMENTARIO.BO_ACTIVO = bO_ACTIVO
        COMENTARIO.DT_FECHA = dT_FECHA
        Return COMENTARIO
    End Function
    
    '''<summary>
    '''There are no comments for Property ID_COMENTARIO in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property ID_COMENTARIO() As Integer
        Get
            Return Me._ID_COMENTARIO
        End Get
        Set
            If (Me._ID_COMENTARIO <> value) Then
                Me.ReportPropertyChanging("ID_COMENTARIO")
                Me._ID_COMENTARIO = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ID_COMENTARIO")
            End If
        End Set
    End Property
    Private _ID_COMENTARIO As Integer
    
    '''<summary>
    '''There are no comments for Property DS_COMENTARIO in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property DS_COMENTARIO() As String
        Get
            Return Me._DS_COMENTARIO
        End Get
        Set
            Me.ReportPropertyChanging("DS_COMENTARIO")
            Me._DS_COMENTARIO = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("DS_COMENTARIO")
        End Set
    End Property
    Private _DS_COMENTARIO As String
    
    '''<summary>
    '''There are no comments for Property OB_RECORRIDO in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property OB_RECORRIDO() As Byte()
        Get
            Return StructuralObject.GetValidValue(Me._OB_RECORRIDO)
        End Get
        Set
            Me.ReportPropertyChanging("OB_RECORRIDO")
            Me._OB_RECORRIDO = StructuralObject.SetValidValue(value, true)
            Me.ReportPropertyChanged("OB_RECORRIDO")
        End Set
    End Property
    Private _OB_RECORRIDO As Global.System.Byte()
    
    '''<summary>
    '''There are no comments for Property BO_ACTIVO in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property BO_ACTIVO() As String
        Get
            Return Me._BO_ACTIVO
        End Get
        Set
            Me.ReportPropertyChanging("BO_ACTIVO")
            Me._BO_ACTIVO = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("BO_ACTIVO")
        End Set
    End Property
    Private _BO_ACTIVO As String
    
    '''<summary>
    '''There are no comments for Property DT_FECHA in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property DT_FECHA() As Date
        Get
            Return Me._DT_FECHA
        End Get
        Set
            Me.ReportPropertyChanging("DT_FECHA")
            Me._DT_FECHA = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("DT_FECHA")
        End Set
    End Property
    Private _DT_FECHA As Date
    
    '''<summary>
    '''There are no comments for Property DT_FECBAJA in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property DT_FECBAJA() As Global.System.Nullable(Of Date)
        Get
            Return Me._DT_FECBAJA
        End Get
        Set
            Me.ReportPropertyChanging("DT_FECBAJA")
            Me._DT_FECBAJA = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("DT_FECBAJA")
        End Set
    End Property
    Private _DT_FECBAJA As Global.System.Nullable(Of Date)
    
    '''<summary>
    '''There are no comments for Property DS_USUALTA in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property DS_USUALTA() As String
        Get
            Return Me._DS_USUALTA
        End Get
        Set
            Me.ReportPropertyChanging("DS_USUALTA")
            Me._DS_USUALTA = StructuralObject.SetValidValue(value, true)
            Me.ReportPropertyChanged("DS_USUALTA")
        End Set
    End Property
    Private _DS_USUALTA As String
    
    '''<summary>
    '''There are no comments for Property DT_FECALTA in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property DT_FECALTA() As Global.System.Nullable(Of Date)
        Get
            Return Me._DT_FECALTA
        End Get
        Set
            Me.ReportPropertyChanging("DT_FECALTA")
            Me._DT_FECALTA = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("DT_FECALTA")
        End Set
    End Property
    Private _DT_FECALTA As Global.System.Nullable(Of Date)
    
    '''<summary>
    '''There are no comments for Property DS_USUMOD in the schema.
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
    '''There are no comments for Property DT_FECMOD in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property DT_FECMOD() As Global.System.Nullable(Of Date)
        Get
            Return Me._DT_FECMOD
        End Get
        Set
            Me.ReportPropertyChanging("DT_FECMOD")
            Me._DT_FECMOD = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("DT_FECMOD")
        End Set
    End Property
    Private _DT_FECMOD As Global.System.Nullable(Of Date)
    
    '''<summary>
    '''There are no comments for USUARIO in the schema.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_COMENTARIO_USUARIO", "USUARIO")>  _
    Public Property USUARIO() As USUARIO
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "USUARIO").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "USUARIO").Value = value
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for USUARIO in the schema.
    '''</summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property USUARIOReference() As EntityReference(Of USUARIO)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "USUARIO")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of USUARIO)("MaratonModel.FK_COMENTARIO_USUARIO", "USUARIO", value)
            End If
        End Set
    End Property
End Class

'''<summary>
'''There are no comments for Maraton.COMPETICION in the schema.
'''</summary>
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="COMPETICION"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Public Class COMPETICION
    Inherits EntityObject
    
    '''<summary>
    '''Create a COMPETICION object.
    '''</summary>
    '''<param name="iD_COMPETICION">Initial value of ID_COMPETICION.</param>
    '''<param name="dS_TITULO">Initial value of DS_TITULO.</param>
    '''<param name="dS_COMPETICION">Initial value of DS_COMPETICION.</param>
    '''<param name="dT_FECHA">Initial value of DT_FECHA.</param>
    Public Shared Function CreateCOMPETICION(ByVal iD_COMPETICION As Integer, ByVal dS_TITULO As String, ByVal dS_COMPETICION As String, ByVal dT_FECHA As Date) As COMPETICION
        Dim COMPETICION As COMPETICION = New COMPETICION()
        COMPETICION.ID_COMPETICION = iD_COMPETICION
        COMPETICION.DS_TITULO = dS_TITULO
        COMPETICION.DS_COMPETICION = dS_COMPETICION
        COMPETICION.DT_FECHA = dT_FECHA
        Return COMPETICION
    End Function
    
    '''<summary>
    '''There are no comments for Property ID_COMPETICION in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property ID_COMPETICION() As Integer
        Get
            Return Me._ID_COMPETICION
        End Get
        Set
            If (Me._ID_COMPETICION <> value) Then
                Me.ReportPropertyChanging("ID_COMPETICION")
                Me._ID_COMPETICION = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ID_COMPETICION")
            End If
        End Set
    End Property
    Private _ID_COMPETICION As Integer
    
    '''<summary>
    '''There are no comments for Property DS_TITULO in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property DS_TITULO() As String
        Get
            Return Me._DS_TITULO
        End Get
        Set
            Me.ReportPropertyChanging("DS_TITULO")
            Me._DS_TITULO = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("DS_TITULO")
        End Set
    End Property
    Private _DS_TITULO As String
    
    '''<summary>
    '''There are no comments for Property DS_COMPETICION in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property DS_COMPETICION() As String
        Get
            Return Me._DS_COMPETICION
        End Get
        Set
            Me.ReportPropertyChanging("DS_COMPETICION")
            Me._DS_COMPETICION = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("DS_COMPETICION")
        End Set
    End Property
    Private _DS_COMPETICION As String
    
    '''<summary>
    '''There are no comments for Property OB_RECORRIDO in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property OB_RECORRIDO() As Byte()
        Get
            Return StructuralObject.GetValidValue(Me._OB_RECORRIDO)
        End Get
        Set
            Me.ReportPropertyChanging("OB_RECORRIDO")
            Me._OB_RECORRIDO = StructuralObject.SetValidValue(value, true)
            Me.ReportPropertyChanged("OB_RECORRIDO")
        End Set
    End Property
    Private _OB_RECORRIDO As Global.System.Byte()
    
    '''<summary>
    '''There are no comments for Property DT_FECHA in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property DT_FECHA() As Date
        Get
            Return Me._DT_FECHA
        End Get
        Set
            Me.ReportPropertyChanging("DT_FECHA")
            Me._DT_FECHA = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("DT_FECHA")
        End Set
    End Property
    Private _DT_FECHA As Date
    
    '''<summary>
    '''There are no comments for Property DS_USUALTA in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property DS_USUALTA() As String
        Get
            Return Me._DS_USUALTA
        End Get
        Set
            Me.ReportPropertyChanging("DS_USUALTA")
            Me._DS_USUALTA = StructuralObject.SetValidValue(value, true)
            Me.ReportPropertyChanged("DS_USUALTA")
        End Set
    End Property
    Private _DS_USUALTA As String
    
    '''<summary>
    '''There are no comments for Property DT_FECALTA in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property DT_FECALTA() As Global.System.Nullable(Of Date)
        Get
            Return Me._DT_FECALTA
        End Get
        Set
            Me.ReportPropertyChanging("DT_FECALTA")
            Me._DT_FECALTA = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("DT_FECALTA")
        End Set
    End Property
    Private _DT_FECALTA As Global.System.Nullable(Of Date)
    
    '''<summary>
    '''There are no comments for Property DS_USUMOD in the schema.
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
    '''There are no comments for Property DT_FECMOD in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property DT_FECMOD() As Global.System.Nullable(Of Date)
        Get
            Return Me._DT_FECMOD
        End Get
        Set
            Me.ReportPropertyChanging("DT_FECMOD")
            Me._DT_FECMOD = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("DT_FECMOD")
        End Set
    End Property
    Private _DT_FECMOD As Global.System.Nullable(Of Date)
    
    '''<summary>
    '''There are no comments for INSCRIPCION in the schema.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_INSCRIPCION_COMPETICION", "INSCRIPCION")>  _
    Public Property INSCRIPCION() As Global.System.Data.Objects.DataClasses.EntityCollection(Of INSCRIPCION)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of INSCRIPCION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "INSCRIPCION")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of INSCRIPCION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "INSCRIPCION", value)
            End If
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for PATROCINADOR_COMPETICION in the schema.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_PATROCINADOR_COMPETICION_COMPETICION", "PATROCINADOR_COMPETICION")>  _
    Public Property PATROCINADOR_COMPETICION() As Global.System.Data.Objects.DataClasses.EntityCollection(Of PATROCINADOR_COMPETICION)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of PATROCINADOR_COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_COMPETICION", "PATROCINADOR_COMPETICION")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of PATROCINADOR_COMPETICION)("MaratonModel.FK_PATROCINADOR_COMPETICION_COMPETICION", "PATROCINADOR_COMPETICION", value)
            End If
        End Set
    End Property
End Class

'''<summary>
'''There are no comments for Maraton.INSCRIPCION in the schema.
'''</summary>
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="INSCRIPCION"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Public Class INSCRIPCION
    Inherits EntityObject
    
    '''<summary>
    '''Create a INSCRIPCION object.
    '''</summary>
    '''<param name="iD_USUARIO">Initial value of ID_USUARIO.</param>
    '''<param name="iD_COMPETICION">Initial value of ID_COMPETICION.</param>
    Public Shared Function CreateINSCRIPCION(ByVal iD_USUARIO As Integer, ByVal iD_COMPETICION As Integer) As INSCRIPCION
        Dim INSCRIPCION As INSCRIPCION = New INSCRIPCION()
        INSCRIPCION.ID_USUARIO = iD_USUARIO
        INSCRIPCION.ID_COMPETICION = iD_COMPETICION
        Return INSCRIPCION
    End Function
    
    '''<summary>
    '''There are no comments for Property ID_USUARIO in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property ID_USUARIO() As Integer
        Get
            Return Me._ID_USUARIO
        End Get
        Set
            If (Me._ID_USUARIO <> value) Then
                Me.ReportPropertyChanging("ID_USUARIO")
                Me._ID_USUARIO = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ID_USUARIO")
            End If
        End Set
    End Property
    Private _ID_USUARIO As Integer
    
    '''<summary>
    '''There are no comments for Property ID_COMPETICION in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property ID_COMPETICION() As Integer
        Get
            Return Me._ID_COMPETICION
        End Get
        Set
            If (Me._ID_COMPETICION <> value) Then
                Me.ReportPropertyChanging("ID_COMPETICION")
                Me._ID_COMPETICION = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ID_COMPETICION")
            End If
        End Set
    End Property
    Private _ID_COMPETICION As Integer
    
    '''<summary>
    '''There are no comments for Property EN_POSICION in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property EN_POSICION() As Global.System.Nullable(Of Integer)
        Get
            Return Me._EN_POSICION
        End Get
        Set
            Me.ReportPropertyChanging("EN_POSICION")
            Me._EN_POSICION = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("EN_POSICION")
        End Set
    End Property
    Private _EN_POSICION As Global.System.Nullable(Of Integer)
    
    '''<summary>
    '''There are no comments for Property DS_USUALTA in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property DS_USUALTA() As String
        Get
            Return Me._DS_USUALTA
        End Get
        Set
            Me.ReportPropertyChanging("DS_USUALTA")
            Me._DS_USUALTA = StructuralObject.SetValidValue(value, true)
            Me.ReportPropertyChanged("DS_USUALTA")
        End Set
    End Property
    Private _DS_USUALTA As String
    
    '''<summary>
    '''There are no comments for Property DT_FECALTA in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property DT_FECALTA() As Global.System.Nullable(Of Date)
        Get
            Return Me._DT_FECALTA
        End Get
        Set
            Me.ReportPropertyChanging("DT_FECALTA")
            Me._DT_FECALTA = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("DT_FECALTA")
        End Set
    End Property
    Private _DT_FECALTA As Global.System.Nullable(Of Date)
    
    '''<summary>
    '''There are no comments for Property DS_USUMOD in the schema.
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
    '''There are no comments for Property DT_FECMOD in the schema.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property DT_FECMOD() As Global.System.Nullable(Of Date)
        Get
            Return Me._DT_FECMOD
        End Get
        Set
            Me.ReportPropertyChanging("DT_FECMOD")
            Me._DT_FECMOD = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("DT_FECMOD")
        End Set
    End Property
    Private _DT_FECMOD As Global.System.Nullable(Of Date)
    
    '''<summary>
    '''There are no comments for COMPETICION in the schema.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_INSCRIPCION_COMPETICION", "COMPETICION")>  _
    Public Property COMPETICION() As COMPETICION
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of COMPETICION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "COMPETICION").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of COMPETICION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "COMPETICION").Value = value
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for COMPETICION in the schema.
    '''</summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property COMPETICIONReference() As EntityReference(Of COMPETICION)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of COMPETICION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "COMPETICION")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of COMPETICION)("MaratonModel.FK_INSCRIPCION_COMPETICION", "COMPETICION", value)
            End If
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for USUARIO in the schema.
    '''</summary>
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_INSCRIPCION_USUARIO", "USUARIO")>  _
    Public Property USUARIO() As USUARIO
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_INSCRIPCION_USUARIO", "USUARIO").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_INSCRIPCION_USUARIO", "USUARIO").Value = value
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for USUARIO in the schema.
    '''</summary>
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property USUARIOReference() As EntityReference(Of USUARIO)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of USUARIO)("MaratonModel.FK_INSCRIPCION_USUARIO", "USUARIO")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of USUARIO)("MaratonModel.FK_INSCRIPCION_USUARIO", "USUARIO", value)
            End If
        End Set
    End Property
End Class
