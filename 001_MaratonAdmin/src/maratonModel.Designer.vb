Imports System.ComponentModel
Imports System.Data.EntityClient
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization


'''<summary>
'''No Metadoc Comments
'''</summary>
Public Class dbConnection
    Inherits ObjectContext
    
    #Region "Private Fields"
    
    Private _CENTRO As ObjectSet(Of CENTRO)
    Private _COMENTARIO As ObjectSet(Of COMENTARIO)
    Private _COMPETICION As ObjectSet(Of COMPETICION)
    Private _INSCRIPCION As ObjectSet(Of INSCRIPCION)
    Private _INSTALACION As ObjectSet(Of INSTALACION)
    Private _OFERTA As ObjectSet(Of OFERTA)
    Private _PATROCINADOR As ObjectSet(Of PATROCINADOR)
    Private _PATROCINADOR_COMPETICION As ObjectSet(Of PATROCINADOR_COMPETICION)
    Private _PREMIO As ObjectSet(Of PREMIO)
    Private _USUARIO As ObjectSet(Of USUARIO)
    Private _VW_ESTADISTICAS As ObjectSet(Of VW_ESTADISTICAS)
    Private _VW_PATROCINADOR_COMPETICION As ObjectSet(Of VW_PATROCINADOR_COMPETICION)
    Private _VW_PATROCINADORES_COMP As ObjectSet(Of VW_PATROCINADORES_COMP)
    #End Region
    
    #Region "Constructors"
    
    '''<summary>
    '''Initializes a new dbConnection object using the connection string found in the 'dbConnection' section of the application configuration file.
    '''</summary>
    Public Sub New()
        MyBase.New("name=dbConnection", "dbConnection")
        Me.ContextOptions.LazyLoadingEnabled = true
    End Sub
    
    '''<summary>
    '''Initialize a new dbConnection object.
    '''</summary>
    Public Sub New(ByVal connectionString As String)
        MyBase.New(connectionString, "dbConnection")
        Me.ContextOptions.LazyLoadingEnabled = true
    End Sub
    
    '''<summary>
    '''Initialize a new dbConnection object.
    '''</summary>
    Public Sub New(ByVal connection As EntityConnection)
        MyBase.New(connection, "dbConnection")
        Me.ContextOptions.LazyLoadingEnabled = true
    End Sub
    
    #End Region
    
    #Region "ObjectSet Properties"
    
    '''<summary>
    '''No Metadoc Comments
    '''</summary>
    Public ReadOnly Property CENTRO() As ObjectSet(Of CENTRO)
        Get
            If (Me._CENTRO Is Nothing) Then
                Me._CENTRO = MyBase.CreateObjectSet(Of CENTRO)("CENTRO")
            End If
            Return Me._CENTRO
        End Get
    End Property
    
    '''<summary>
    '''No Metadoc Comments
    '''</summary>
    Public ReadOnly Property COMENTARIO() As ObjectSet(Of COMENTARIO)
        Get
            If (Me._COMENTARIO Is Nothing) Then
                Me._COMENTARIO = MyBase.CreateObjectSet(Of COMENTARIO)("COMENTARIO")
            End If
            Return Me._COMENTARIO
        End Get
    End Property
    
    '''<summary>
    '''No Metadoc Comments
    '''</summary>
    Public ReadOnly Property COMPETICION() As ObjectSet(Of COMPETICION)
        Get
            If (Me._COMPETICION Is Nothing) Then
                Me._COMPETICION = MyBase.CreateObjectSet(Of COMPETICION)("COMPETICION")
            End If
            Return Me._COMPETICION
        End Get
    End Property
    
    '''<summary>
    '''No Metadoc Comments
    '''</summary>
    Public ReadOnly Property INSCRIPCION() As ObjectSet(Of INSCRIPCION)
        Get
            If (Me._INSCRIPCION Is Nothing) Then
                Me._INSCRIPCION = MyBase.CreateObjectSet(Of INSCRIPCION)("INSCRIPCION")
            End If
            Return Me._INSCRIPCION
        End Get
    End Property
    
    '''<summary>
    '''No Metadoc Comments
    '''</summary>
    Public ReadOnly Property INSTALACION() As ObjectSet(Of INSTALACION)
        Get
            If (Me._INSTALACION Is Nothing) Then
                Me._INSTALACION = MyBase.CreateObjectSet(Of INSTALACION)("INSTALACION")
            End If
            Return Me._INSTALACION
        End Get
    End Property
    
    '''<summary>
    '''No Metadoc Comments
    '''</summary>
    Public ReadOnly Property OFERTA() As ObjectSet(Of OFERTA)
        Get
            If (Me._OFERTA Is Nothing) Then
                Me._OFERTA = MyBase.CreateObjectSet(Of OFERTA)("OFERTA")
            End If
            Return Me._OFERTA
        End Get
    End Property
    
    '''<summary>
    '''No Metadoc Comments
    '''</summary>
    Public ReadOnly Property PATROCINADOR() As ObjectSet(Of PATROCINADOR)
        Get
            If (Me._PATROCINADOR Is Nothing) Then
                Me._PATROCINADOR = MyBase.CreateObjectSet(Of PATROCINADOR)("PATROCINADOR")
            End If
            Return Me._PATROCINADOR
        End Get
    End Property
    
    '''<summary>
    '''No Metadoc Comments
    '''</summary>
    Public ReadOnly Property PATROCINADOR_COMPETICION() As ObjectSet(Of PATROCINADOR_COMPETICION)
        Get
            If (Me._PATROCINADOR_COMPETICION Is Nothing) Then
                Me._PATROCINADOR_COMPETICION = MyBase.CreateObjectSet(Of PATROCINADOR_COMPETICION)("PATROCINADOR_COMPETICION")
            End If
            Return Me._PATROCINADOR_COMPETICION
        End Get
    End Property
    
    '''<summary>
    '''No Metadoc Comments
    '''</summary>
    Public ReadOnly Property PREMIO() As ObjectSet(Of PREMIO)
        Get
            If (Me._PREMIO Is Nothing) Then
                Me._PREMIO = MyBase.CreateObjectSet(Of PREMIO)("PREMIO")
            End If
            Return Me._PREMIO
        End Get
    End Property
    
    '''<summary>
    '''No Metadoc Comments
    '''</summary>
    Public ReadOnly Property USUARIO() As ObjectSet(Of USUARIO)
        Get
            If (Me._USUARIO Is Nothing) Then
                Me._USUARIO = MyBase.CreateObjectSet(Of USUARIO)("USUARIO")
            End If
            Return Me._USUARIO
        End Get
    End Property
    
    '''<summary>
    '''No Metadoc Comments
    '''</summary>
    Public ReadOnly Property VW_ESTADISTICAS() As ObjectSet(Of VW_ESTADISTICAS)
        Get
            If (Me._VW_ESTADISTICAS Is Nothing) Then
                Me._VW_ESTADISTICAS = MyBase.CreateObjectSet(Of VW_ESTADISTICAS)("VW_ESTADISTICAS")
            End If
            Return Me._VW_ESTADISTICAS
        End Get
    End Property
    
    '''<summary>
    '''No Metadoc Comments
    '''</summary>
    Public ReadOnly Property VW_PATROCINADOR_COMPETICION() As ObjectSet(Of VW_PATROCINADOR_COMPETICION)
        Get
            If (Me._VW_PATROCINADOR_COMPETICION Is Nothing) Then
                Me._VW_PATROCINADOR_COMPETICION = MyBase.CreateObjectSet(Of VW_PATROCINADOR_COMPETICION)("VW_PATROCINADOR_COMPETICION")
            End If
            Return Me._VW_PATROCINADOR_COMPETICION
        End Get
    End Property
    
    '''<summary>
    '''No Metadoc Comments
    '''</summary>
    Public ReadOnly Property VW_PATROCINADORES_COMP() As ObjectSet(Of VW_PATROCINADORES_COMP)
        Get
            If (Me._VW_PATROCINADORES_COMP Is Nothing) Then
                Me._VW_PATROCINADORES_COMP = MyBase.CreateObjectSet(Of VW_PATROCINADORES_COMP)("VW_PATROCINADORES_COMP")
            End If
            Return Me._VW_PATROCINADORES_COMP
        End Get
    End Property
    
    #End Region
    
    #Region "AddTo Methods"
    
    '''<summary>
    '''Deprecated Method for adding a new object to the CENTRO EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToCENTRO(ByVal cENTRO As CENTRO)
        MyBase.AddObject("CENTRO", cENTRO)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the COMENTARIO EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToCOMENTARIO(ByVal cOMENTARIO As COMENTARIO)
        MyBase.AddObject("COMENTARIO", cOMENTARIO)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the COMPETICION EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToCOMPETICION(ByVal cOMPETICION As COMPETICION)
        MyBase.AddObject("COMPETICION", cOMPETICION)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the INSCRIPCION EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToINSCRIPCION(ByVal iNSCRIPCION As INSCRIPCION)
        MyBase.AddObject("INSCRIPCION", iNSCRIPCION)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the INSTALACION EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToINSTALACION(ByVal iNSTALACION As INSTALACION)
        MyBase.AddObject("INSTALACION", iNSTALACION)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the OFERTA EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToOFERTA(ByVal oFERTA As OFERTA)
        MyBase.AddObject("OFERTA", oFERTA)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the PATROCINADOR EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToPATROCINADOR(ByVal pATROCINADOR As PATROCINADOR)
        MyBase.AddObject("PATROCINADOR", pATROCINADOR)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the PATROCINADOR_COMPETICION EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToPATROCINADOR_COMPETICION(ByVal pATROCINADOR_COMPETICION As PATROCINADOR_COMPETICION)
        MyBase.AddObject("PATROCINADOR_COMPETICION", pATROCINADOR_COMPETICION)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the PREMIO EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToPREMIO(ByVal pREMIO As PREMIO)
        MyBase.AddObject("PREMIO", pREMIO)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the USUARIO EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToUSUARIO(ByVal uSUARIO As USUARIO)
        MyBase.AddObject("USUARIO", uSUARIO)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the VW_ESTADISTICAS EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToVW_ESTADISTICAS(ByVal vW_ESTADISTICAS As VW_ESTADISTICAS)
        MyBase.AddObject("VW_ESTADISTICAS", vW_ESTADISTICAS)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the VW_PATROCINADOR_COMPETICION EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToVW_PATROCINADOR_COMPETICION(ByVal vW_PATROCINADOR_COMPETICION As VW_PATROCINADOR_COMPETICION)
        MyBase.AddObject("VW_PATROCINADOR_COMPETICION", vW_PATROCINADOR_COMPETICION)
    End Sub
    
    '''<summary>
    '''Deprecated Method for adding a new object to the VW_PATROCINADORES_COMP EntitySet. Consider using the .Add method of the associated ObjectSet(Of T) property instead.
    '''</summary>
    Public Sub AddToVW_PATROCINADORES_COMP(ByVal vW_PATROCINADORES_COMP As VW_PATROCINADORES_COMP)
        MyBase.AddObject("VW_PATROCINADORES_COMP", vW_PATROCINADORES_COMP)
    End Sub
    
    #End Region
    
    #Region "Function Imports"
    
    Public Function IMP_PA_GET_PATRO_NO_ASOC(ByVal idComp As Global.System.Nullable(Of Integer), ByVal desc As String) As ObjectResult(Of PATROCINADOR)
        Dim idCompParameter As ObjectParameter
        If idComp.HasValue Then
            idCompParameter = New ObjectParameter("idComp", idComp)
        Else
            idCompParameter = New ObjectParameter("idComp", GetType(Integer))
        End If
        Dim descParameter As ObjectParameter
        If (Not (desc) Is Nothing) Then
            descParameter = New ObjectParameter("desc", desc)
        Else
            descParameter = New ObjectParameter("desc", GetType(String))
        End If
        Return MyBase.ExecuteFunction(Of PATROCINADOR)("IMP_PA_GET_PATRO_NO_ASOC", idCompParameter, descParameter)
    End Function
    
    Public Function IMP_PA_GET_PATRO_NO_ASOC(ByVal idComp As Global.System.Nullable(Of Integer), ByVal desc As String, ByVal mergeOption As MergeOption) As ObjectResult(Of PATROCINADOR)
        Dim idCompParameter As ObjectParameter
        If idComp.HasValue Then
            idCompParameter = New ObjectParameter("idComp", idComp)
        Else
            idCompParameter = New ObjectParameter("idComp", GetType(Integer))
        End If
        Dim descParameter As ObjectParameter
        If (Not (desc) Is Nothing) Then
            descParameter = New ObjectParameter("desc", desc)
        Else
            descParameter = New ObjectParameter("desc", GetType(String))
        End If
        Return MyBase.ExecuteFunction(Of PATROCINADOR)("IMP_PA_GET_PATRO_NO_ASOC", mergeOption, idCompParameter, descParameter)
    End Function
    
    #End Region
    
End Class

'''<summary>
'''Centro en el cual tienen lugar las competiciones.
'''</summary>
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="CENTRO"),  _
 DataContractAttribute([IsReference]:=true),  _
 Serializable()>  _
Public Class CENTRO
    Inherits EntityObject
    
    #Region "Factory Method"
    
    '''<summary>
    '''Create a new CENTRO object.
    '''</summary>
    '''<param name="iD_CENTRO">Initial value of the ID_CENTRO property.</param>
    '''<param name="dS_TITULO">Initial value of the DS_TITULO property.</param>
    '''<param name="dS_CENTRO">Initial value of the DS_CENTRO property.</param>
    '''<param name="dS_DIRECCION">Initial value of the DS_DIRECCION property.</param>
    '''<param name="dS_TELEFONO">Initial value of the DS_TELEFONO property.</param>
    '''<param name="dS_EMAIL">Initial value of the DS_EMAIL property.</param>
    Public Shared Function CreateCENTRO(ByVal iD_CENTRO As Integer, ByVal dS_TITULO As String, ByVal dS_CENTRO As String, ByVal dS_DIRECCION As String, ByVal dS_TELEFONO As String, ByVal dS_EMAIL As String) As CENTRO
        Dim cENTRO As New CENTRO()
        cENTRO.ID_CENTRO = iD_CENTRO
        cENTRO.DS_TITULO = dS_TITULO
        cENTRO.DS_CENTRO = dS_CENTRO
        cENTRO.DS_DIRECCION = dS_DIRECCION
        cENTRO.DS_TELEFONO = dS_TELEFONO
        cENTRO.DS_EMAIL = dS_EMAIL
        Return cENTRO
    End Function
    
    #End Region
    
    #Region "Primitive Properties"
    
    '''<summary>
    '''Identificador único.
    '''</summary>
    <EdmScalarPropertyAttribute(IsNullable:=false, EntityKeyProperty:=true),  _
     DataMemberAttribute()>  _
    Public Property ID_CENTRO() As Integer
        Get
            Return Me._ID_CENTRO
        End Get
        Set
            If (Me._ID_CENTRO <> value) Then
                Me.ReportPropertyChanging("ID_CENTRO")
                Me._ID_CENTRO = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ID_CENTRO")
            End If
        End Set
    End Property
    Private _ID_CENTRO As Integer
    
    '''<summary>
    '''Título del centro.
    '''</summary>
    <EdmScalarPropertyAttribute(IsNullable:=false),  _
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
    '''Descripción detallada acerca del centro.
    '''</summary>
    <EdmScalarPropertyAttribute(IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property DS_CENTRO() As String
        Get
            Return Me._DS_CENTRO
        End Get
        Set
            Me.ReportPropertyChanging("DS_CENTRO")
            Me._DS_CENTRO = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("DS_CENTRO")
        End Set
    End Property
    Private _DS_CENTRO As String
    
    '''<summary>
    '''Dirección del centro.
    '''</summary>
    <EdmScalarPropertyAttribute(IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property DS_DIRECCION() As String
        Get
            Return Me._DS_DIRECCION
        End Get
        Set
            Me.ReportPropertyChanging("DS_DIRECCION")
            Me._DS_DIRECCION = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("DS_DIRECCION")
        End Set
    End Property
    Private _DS_DIRECCION As String
    
    '''<summary>
    '''Teléfonos de contacto.
    '''</summary>
    <EdmScalarPropertyAttribute(IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property DS_TELEFONO() As String
        Get
            Return Me._DS_TELEFONO
        End Get
        Set
            Me.ReportPropertyChanging("DS_TELEFONO")
            Me._DS_TELEFONO = StructuralObject.SetValidValue(value, false)
            Me.ReportPropertyChanged("DS_TELEFONO")
        End Set
    End Property
    Private _DS_TELEFONO As String
    
    '''<summary>
    '''Dirección de email para el centro.
    '''</summary>
    <EdmScalarPropertyAttribute(IsNullable:=false),  _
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
    '''Geolocalización del centro.
    '''</summary>
    <EdmScalarPropertyAttribute(IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property OB_UBICACION() As Global.System.Byte()
        Get
            Return StructuralObject.GetValidValue(Me._OB_UBICACION)
        End Get
        Set
            Me.ReportPropertyChanging("OB_UBICACION")
            Me._OB_UBICACION = StructuralObject.SetValidValue(value, true)
            Me.ReportPropertyChanged("OB_UBICACION")
        End Set
    End Property
    Private _OB_UBICACION As Global.System.Byte()
    
    '''<summary>
    '''Longitud de la geolocalización.
    '''</summary>
    <EdmScalarPropertyAttribute(IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property GO_LONGITUD() As String
        Get
            Return Me._GO_LONGITUD
        End Get
        Set
            Me.ReportPropertyChanging("GO_LONGITUD")
            Me._GO_LONGITUD = StructuralObject.SetValidValue(value, true)
            Me.ReportPropertyChanged("GO_LONGITUD")
        End Set
    End Property
    Private _GO_LONGITUD As String
    
    '''<summary>
    '''Latitud de la geolocalización.
    '''</summary>
    <EdmScalarPropertyAttribute(IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property GO_LATITUD() As String
        Get
            Return Me._GO_LATITUD
        End Get
        Set
            Me.ReportPropertyChanging("GO_LATITUD")
            Me._GO_LATITUD = StructuralObject.SetValidValue(value, true)
            Me.ReportPropertyChanged("GO_LATITUD")
        End Set
    End Property
    Private _GO_LATITUD As String
    
    '''<summary>
    '''Fecha de baja del centro.
    '''</summary>
    <EdmScalarPropertyAttribute(IsNullable:=true),  _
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
    '''Usuario que ha creado registro.
    '''</summary>
    <EdmScalarPropertyAttribute(IsNullable:=true),  _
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
    '''Fecha de creación del registro.
    '''</summary>
    <EdmScalarPropertyAttribute(IsNullable:=true),  _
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
    '''Último usuario que ha actualizado el registro.
    '''</summary>
    <EdmScalarPropertyAttribute(IsNullable:=true),  _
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
    '''Última fecha de actualización del registro.
    '''</summary>
    <EdmScalarPropertyAttribute(IsNullable:=true),  _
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
    
    #End Region
    
    #Region "Navigation Properties"
    
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_INSTALACION_CENTRO", "INSTALACION")>  _
    Public Property INSTALACION() As EntityCollection(Of INSTALACION)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of INSTALACION)("MaratonModel.FK_INSTALACION_CENTRO", "INSTALACION")
        End Get
        Set
            If (value IsNot Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of INSTALACION)("MaratonModel.FK_INSTALACION_CENTRO", "INSTALACION", value)
            End If
        End Set
    End Property
    
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_OFERTA_CENTRO", "OFERTA")>  _
    Public Property OFERTA() As EntityCollection(Of OFERTA)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of OFERTA)("MaratonModel.FK_OFERTA_CENTRO", "OFERTA")
        End Get
        Set
            If (value IsNot Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of OFERTA)("MaratonModel.FK_OFERTA_CENTRO", "OFERTA", value)
            End If
        End Set
    End Property
    
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("MaratonModel", "FK_USUARIO_CENTRO", "USUARIO")>  _
    Public Property USUARIO() As EntityCollection(Of USUARIO)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of USUARIO)("MaratonModel.FK_USUARIO_CENTRO", "USUARIO")
        End Get
        Set
            If (value IsNot Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of USUARIO)("MaratonModel.FK_USUARIO_CENTRO", "USUARIO", value)
            End If
        End Set
    End Property
    
    #End Region
    
End Class
