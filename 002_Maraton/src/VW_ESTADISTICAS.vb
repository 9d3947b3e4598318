' Exposes one row of the VW_ESTADISTICAS view of MaratonModel as an Entity Framework EntityObject.
' All five columns are marked as entity key, so the tracker identifies a row only by the full
' combination of user, count and three position figures. Each setter skips equal values and
' reports real changes to the change tracker. No navigation properties are declared.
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
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="VW_ESTADISTICAS"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Partial Public Class VW_ESTADISTICAS
    Inherits EntityObject
    #Region "Factory Method"
    
    '''<summary>
    ''' Create a new VW_ESTADISTICAS object.
    '''</summary>
    '''<param name="iD_USUARIO">Initial value of the ID_USUARIO property.</param>
    '''<param name="cARRERAS">Initial value of the CARRERAS property.</param>
    '''<param name="mEJOR_PUESTO">Initial value of the MEJOR_PUESTO property.</param>
    '''<param name="mEDIO_PUESTO">Initial value of the MEDIO_PUESTO property.</param>
    '''<param name="pEOR_PUESTO">Initial value of the PEOR_PUESTO property.</param>
    Public Shared Function CreateVW_ESTADISTICAS(ByVal iD_USUARIO As Integer, ByVal cARRERAS As Integer, ByVal mEJOR_PUESTO As Integer, ByVal mEDIO_PUESTO As Decimal, ByVal pEOR_PUESTO As Integer) As VW_ESTADISTICAS
        ' All five arguments feed key properties. Those setters skip values equal to the current
        ' field, so zeros passed to a fresh object leave the fields at their defaults without
        ' notifications.
        Dim vW_ESTADISTICAS As VW_ESTADISTICAS = New VW_ESTADISTICAS()
        vW_ESTADISTICAS.ID_USUARIO = iD_USUARIO
        vW_ESTADISTICAS.CARRERAS = cARRERAS
        vW_ESTADISTICAS.MEJOR_PUESTO = mEJOR_PUESTO
        vW_ESTADISTICAS.MEDIO_PUESTO = mEDIO_PUESTO
        vW_ESTADISTICAS.PEOR_PUESTO = pEOR_PUESTO
        Return vW_ESTADISTICAS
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
            ' The equality guard keeps an unchanged key value from reaching
            ' ReportPropertyChanging, which throws for key changes on tracked entities.
            If (Me._ID_USUARIO <> value) Then
                Me.ReportPropertyChanging("ID_USUARIO")
                Me._ID_USUARIO = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("ID_USUARIO")
            End If
        End Set
    End Property
    Private _ID_USUARIO As Integer
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property CARRERAS() As Integer
        Get
            Return Me._CARRERAS
        End Get
        Set
            ' CARRERAS is part of the composite key, so two rows with the same ID_USUARIO but
            ' different counts are distinct entities.
            If (Me._CARRERAS <> value) Then
                Me.ReportPropertyChanging("CARRERAS")
                Me._CARRERAS = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("CARRERAS")
            End If
        End Set
    End Property
    Private _CARRERAS As Integer
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property MEJOR_PUESTO() As Integer
        Get
            Return Me._MEJOR_PUESTO
        End Get
        Set
            ' Follows the same guard as the other key columns. Writing the current value does
            ' nothing, and a different value is reported as a key change.
            If (Me._MEJOR_PUESTO <> value) Then
                Me.ReportPropertyChanging("MEJOR_PUESTO")
                Me._MEJOR_PUESTO = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("MEJOR_PUESTO")
            End If
        End Set
    End Property
    Private _MEJOR_PUESTO As Integer
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property MEDIO_PUESTO() As Decimal
        Get
            Return Me._MEDIO_PUESTO
        End Get
        Set
            ' Decimal equality ignores trailing zeros, so setting 2.50 when 2.5 is stored counts
            ' as equal and reports nothing.
            If (Me._MEDIO_PUESTO <> value) Then
                Me.ReportPropertyChanging("MEDIO_PUESTO")
                Me._MEDIO_PUESTO = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("MEDIO_PUESTO")
            End If
        End Set
    End Property
    Private _MEDIO_PUESTO As Decimal
    
    '''<summary>
    ''' No Metadata Documentation available.
    '''</summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property PEOR_PUESTO() As Integer
        Get
            Return Me._PEOR_PUESTO
        End Get
        Set
            ' This is the last of the five key parts, and it is guarded the same way so that
            ' reassigning the stored position raises no events.
            If (Me._PEOR_PUESTO <> value) Then
                Me.ReportPropertyChanging("PEOR_PUESTO")
                Me._PEOR_PUESTO = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("PEOR_PUESTO")
            End If
        End Set
    End Property
    Private _PEOR_PUESTO As Integer
    
    #End Region
    #Region "Navigation Properties"
    
#End Region
End Class
