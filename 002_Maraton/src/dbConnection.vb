Imports System
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Data.EntityClient

Partial Public Class dbConnection
    Inherits ObjectContext

    #Region "Constructeurs"

    ''' <summary>
    ''' Initializes a new dbConnection object using the connection string found in the 'dbConnection' section of the application configuration file.
    ''' </summary>
    Public Sub New()
        ' Reads the connection string from the configuration entry named dbConnection. The second
        ' argument is the default container, which lets the short entity set names used below
        ' resolve.
        MyBase.New("name=dbConnection", "dbConnection")
        ' With lazy loading on, reading a navigation property of a tracked entity may query the
        ' database, so the context must still be open whenever entities are used.
        MyBase.ContextOptions.LazyLoadingEnabled = true
        ' Runs last so that the partial hook sees lazy loading already enabled; every constructor
        ' keeps this order.
        OnContextCreated()
    End Sub

    ''' <summary>
    ''' Initialize a new dbConnection object.
    ''' </summary>
    Public Sub New(ByVal connectionString As String)
        ' Accepts either a full entity connection string or the "name=" form. The container name
        ' stays fixed, so the set names keep resolving.
        MyBase.New(connectionString, "dbConnection")
        MyBase.ContextOptions.LazyLoadingEnabled = true
        OnContextCreated()
    End Sub

    ''' <summary>
    ''' Initialize a new dbConnection object.
    ''' </summary>
    Public Sub New(ByVal connection As EntityConnection)
        ' Applies the same settings as the other constructors, over a connection the caller
        ' supplies.
        MyBase.New(connection, "dbConnection")
        MyBase.ContextOptions.LazyLoadingEnabled = true
        OnContextCreated()
    End Sub

    #End Region

    #Region "Partial Méthodes"

    Partial Private Sub OnContextCreated()
    End Sub

    #End Region

    #Region "ObjectSet Propriétés"

    ''' <summary>
    ''' Each set is created on first access and cached for the life of this context. The string must
    ''' match the entity set name in the model, or CreateObjectSet fails at that first access.
    ''' </summary>
    Public ReadOnly Property CENTRO() As ObjectSet(Of CENTRO)
        Get
            ' An ObjectContext is not thread-safe, so this check-then-create is only sound when
            ' one instance serves a single request or unit of work at a time.
            If (Me._CENTRO Is Nothing) Then
                Me._CENTRO = MyBase.CreateObjectSet(Of CENTRO)("CENTRO")
            End If
            Return Me._CENTRO
        End Get
    End Property
    Private _CENTRO As ObjectSet(Of CENTRO)

    Public ReadOnly Property COMENTARIO() As ObjectSet(Of COMENTARIO)
        Get
            If (Me._COMENTARIO Is Nothing) Then
                Me._COMENTARIO = MyBase.CreateObjectSet(Of COMENTARIO)("COMENTARIO")
            End If
            Return Me._COMENTARIO
        End Get
    End Property
    Private _COMENTARIO As ObjectSet(Of COMENTARIO)

    Public ReadOnly Property COMPETICION() As ObjectSet(Of COMPETICION)
        Get
            If (Me._COMPETICION Is Nothing) Then
                Me._COMPETICION = MyBase.CreateObjectSet(Of COMPETICION)("COMPETICION")
            End If
            Return Me._COMPETICION
        End Get
    End Property
    Private _COMPETICION As ObjectSet(Of COMPETICION)

    Public ReadOnly Property INSCRIPCION() As ObjectSet(Of INSCRIPCION)
        Get
            If (Me._INSCRIPCION Is Nothing) Then
                Me._INSCRIPCION = MyBase.CreateObjectSet(Of INSCRIPCION)("INSCRIPCION")
            End If
            Return Me._INSCRIPCION
        End Get
    End Property
    Private _INSCRIPCION As ObjectSet(Of INSCRIPCION)

    Public ReadOnly Property INSTALACION() As ObjectSet(Of INSTALACION)
        Get
            If (Me._INSTALACION Is Nothing) Then
                Me._INSTALACION = MyBase.CreateObjectSet(Of INSTALACION)("INSTALACION")
            End If
            Return Me._INSTALACION
        End Get
    End Property
    Private _INSTALACION As ObjectSet(Of INSTALACION)

    Public ReadOnly Property OFERTA() As ObjectSet(Of OFERTA)
        Get
            If (Me._OFERTA Is Nothing) Then
                Me._OFERTA = MyBase.CreateObjectSet(Of OFERTA)("OFERTA")
            End If
            Return Me._OFERTA
        End Get
    End Property
    Private _OFERTA As ObjectSet(Of OFERTA)

    Public ReadOnly Property PATROCINADOR() As ObjectSet(Of PATROCINADOR)
        Get
            If (Me._PATROCINADOR Is Nothing) Then
                Me._PATROCINADOR = MyBase.CreateObjectSet(Of PATROCINADOR)("PATROCINADOR")
            End If
            Return Me._PATROCINADOR
        End Get
    End Property
    Private _PATROCINADOR As ObjectSet(Of PATROCINADOR)

    Public ReadOnly Property PATROCINADOR_COMPETICION() As ObjectSet(Of PATROCINADOR_COMPETICION)
        Get
            If (Me._PATROCINADOR_COMPETICION Is Nothing) Then
                Me._PATROCINADOR_COMPETICION = MyBase.CreateObjectSet(Of PATROCINADOR_COMPETICION)("PATROCINADOR_COMPETICION")
            End If
            Return Me._PATROCINADOR_COMPETICION
        End Get
    End Property
    Private _PATROCINADOR_COMPETICION As ObjectSet(Of PATROCINADOR_COMPETICION)

    Public ReadOnly Property PREMIO() As ObjectSet(Of PREMIO)
        Get
            If (Me._PREMIO Is Nothing) Then
                Me._PREMIO = MyBase.CreateObjectSet(Of PREMIO)("PREMIO")
            End If
            Return Me._PREMIO
        End Get
    End Property
    Private _PREMIO As ObjectSet(Of PREMIO)

    Public ReadOnly Property USUARIO() As ObjectSet(Of USUARIO)
        Get
            If (Me._USUARIO Is Nothing) Then
                Me._USUARIO = MyBase.CreateObjectSet(Of USUARIO)("USUARIO")
            End If
            Return Me._USUARIO
        End Get
    End Property
    Private _USUARIO As ObjectSet(Of USUARIO)

    Public ReadOnly Property VW_PATROCINADOR_COMPETICION() As ObjectSet(Of VW_PATROCINADOR_COMPETICION)
        Get
            If (Me._VW_PATROCINADOR_COMPETICION Is Nothing) Then
                Me._VW_PATROCINADOR_COMPETICION = MyBase.CreateObjectSet(Of VW_PATROCINADOR_COMPETICION)("VW_PATROCINADOR_COMPETICION")
            End If
            Return Me._VW_PATROCINADOR_COMPETICION
        End Get
    End Property
    Private _VW_PATROCINADOR_COMPETICION As ObjectSet(Of VW_PATROCINADOR_COMPETICION)

    Public ReadOnly Property VW_PATROCINADORES_COMP() As ObjectSet(Of VW_PATROCINADORES_COMP)
        Get
            If (Me._VW_PATROCINADORES_COMP Is Nothing) Then
                Me._VW_PATROCINADORES_COMP = MyBase.CreateObjectSet(Of VW_PATROCINADORES_COMP)("VW_PATROCINADORES_COMP")
            End If
            Return Me._VW_PATROCINADORES_COMP
        End Get
    End Property
    Private _VW_PATROCINADORES_COMP As ObjectSet(Of VW_PATROCINADORES_COMP)

    Public ReadOnly Property VW_ESTADISTICAS() As ObjectSet(Of VW_ESTADISTICAS)
        Get
            If (Me._VW_ESTADISTICAS Is Nothing) Then
                Me._VW_ESTADISTICAS = MyBase.CreateObjectSet(Of VW_ESTADISTICAS)("VW_ESTADISTICAS")
            End If
            Return Me._VW_ESTADISTICAS
        End Get
    End Property
    Private _VW_ESTADISTICAS As ObjectSet(Of VW_ESTADISTICAS)

    #End Region

    #Region "AddTo Méthodes"

    ''' <summary>
    ''' Déconseillé, ajoutez un nouvel objet à la propriété CENTRO ObjectSet.
    ''' </summary>
    Public Sub AddToCENTRO(ByVal cENTRO As CENTRO)
        ' Puts the entity in the Added state; it is inserted only when SaveChanges runs. The set
        ' name string must match the ObjectSet property name. The summary points callers to the
        ' ObjectSet's own add instead.
        MyBase.AddObject("CENTRO", cENTRO)
    End Sub

    ''' <summary>
    ''' Déconseillé, ajoutez un nouvel objet à la propriété COMENTARIO ObjectSet.
    ''' </summary>
    Public Sub AddToCOMENTARIO(ByVal cOMENTARIO As COMENTARIO)
        MyBase.AddObject("COMENTARIO", cOMENTARIO)
    End Sub

    ''' <summary>
    ''' Déconseillé, ajoutez un nouvel objet à la propriété COMPETICION ObjectSet.
    ''' </summary>
    Public Sub AddToCOMPETICION(ByVal cOMPETICION As COMPETICION)
        MyBase.AddObject("COMPETICION", cOMPETICION)
    End Sub

    ''' <summary>
    ''' Déconseillé, ajoutez un nouvel objet à la propriété INSCRIPCION ObjectSet.
    ''' </summary>
    Public Sub AddToINSCRIPCION(ByVal iNSCRIPCION As INSCRIPCION)
        MyBase.AddObject("INSCRIPCION", iNSCRIPCION)
    End Sub

    ''' <summary>
    ''' Déconseillé, ajoutez un nouvel objet à la propriété INSTALACION ObjectSet.
    ''' </summary>
    Public Sub AddToINSTALACION(ByVal iNSTALACION As INSTALACION)
        MyBase.AddObject("INSTALACION", iNSTALACION)
    End Sub

    ''' <summary>
    ''' Déconseillé, ajoutez un nouvel objet à la propriété OFERTA ObjectSet.
    ''' </summary>
    Public Sub AddToOFERTA(ByVal oFERTA As OFERTA)
        MyBase.AddObject("OFERTA", oFERTA)
    End Sub

    ''' <summary>
    ''' Déconseillé, ajoutez un nouvel objet à la propriété PATROCINADOR ObjectSet.
    ''' </summary>
    Public Sub AddToPATROCINADOR(ByVal pATROCINADOR As PATROCINADOR)
        MyBase.AddObject("PATROCINADOR", pATROCINADOR)
    End Sub

    ''' <summary>
    ''' Déconseillé, ajoutez un nouvel objet à la propriété PATROCINADOR_COMPETICION ObjectSet.
    ''' </summary>
    Public Sub AddToPATROCINADOR_COMPETICION(ByVal pATROCINADOR_COMPETICION As PATROCINADOR_COMPETICION)
        MyBase.AddObject("PATROCINADOR_COMPETICION", pATROCINADOR_COMPETICION)
    End Sub

    ''' <summary>
    ''' Déconseillé, ajoutez un nouvel objet à la propriété PREMIO ObjectSet.
    ''' </summary>
    Public Sub AddToPREMIO(ByVal pREMIO As PREMIO)
        MyBase.AddObject("PREMIO", pREMIO)
    End Sub

    ''' <summary>
    ''' Déconseillé, ajoutez un nouvel objet à la propriété USUARIO ObjectSet.
    ''' </summary>
    Public Sub AddToUSUARIO(ByVal uSUARIO As USUARIO)
        MyBase.AddObject("USUARIO", uSUARIO)
    End Sub

    ''' <summary>
    ''' Déconseillé, ajoutez un nouvel objet à la propriété VW_PATROCINADOR_COMPETICION ObjectSet.
    ''' </summary>
    Public Sub AddToVW_PATROCINADOR_COMPETICION(ByVal vW_PATROCINADOR_COMPETICION As VW_PATROCINADOR_COMPETICION)
        MyBase.AddObject("VW_PATROCINADOR_COMPETICION", vW_PATROCINADOR_COMPETICION)
    End Sub

    ''' <summary>
    ''' Déconseillé, ajoutez un nouvel objet à la propriété VW_PATROCINADORES_COMP ObjectSet.
    ''' </summary>
    Public Sub AddToVW_PATROCINADORES_COMP(ByVal vW_PATROCINADORES_COMP As VW_PATROCINADORES_COMP)
        MyBase.AddObject("VW_PATROCINADORES_COMP", vW_PATROCINADORES_COMP)
    End Sub

    ''' <summary>
    ''' Déconseillé, ajoutez un nouvel objet à la propriété VW_ESTADISTICAS ObjectSet.
    ''' </summary>
    Public Sub AddToVW_ESTADISTICAS(ByVal vW_ESTADISTICAS As VW_ESTADISTICAS)
        MyBase.AddObject("VW_ESTADISTICAS", vW_ESTADISTICAS)
    End Sub

    #End Region

End Class
