' Exposes the VW_PATROCINADORES_COMP view of MaratonModel as an Entity Framework EntityObject,
' keyed by the pair DS_TITULO and ID_COMPETICION. The factory fills both key columns, and each
' setter reports only real changes to the change tracker.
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
<EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="VW_PATROCINADORES_COMP"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Partial Public Class VW_PATROCINADORES_COMP
    Inherits EntityObject
    #Region "Factory Method"
    
    '''<summary>
    ''' Create a new VW_PATROCINADORES_COMP object.
    '''</summary>
    '''<param name="dS_TITULO">Initial value of the DS_TITULO property.</param>
    '''<param name="iD_COMPETICION">Initial value of the ID_COMPETICION property.</param>
    Public Shared Function CreateVW_PATROCINADORES_COMP(ByVal dS_TITULO As String, ByVal iD_COMPETICION As Integer) As VW_PATROCINADORES_COMP
        Dim vW_PATROCINADORES_COMP As VW_PATROCINADORES_COMP = New VW_PATROCINADORES_COMP()
        vW_PATROCINADORES_COMP.DS_TITULO = dS_TITULO
        vW_PATROCINADORES_COMP.ID_COMPETICION = iD_COMPETICION
        Return vW_PATROCINADORES_COMP
    End Function
    
#End Region

    #Region "Primitive Properties"
    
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
            ' VB string comparison treats Nothing and "" as equal. On a fresh object the field is
            ' Nothing, so assigning "" or Nothing is skipped, the field stays Nothing and no
            ' exception is raised. Assigning "A" stores it.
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
    Public Property ID_COMPETICION() As Integer
        Get
            Return Me._ID_COMPETICION
        End Get
        Set
            ' On a fresh object the field is 0, so an ID of 0 is skipped without events; any other
            ' value is stored and reported.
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
