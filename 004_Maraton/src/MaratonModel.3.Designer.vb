Option Strict Off
Option Explicit On

Imports System
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Data.EntityClient
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Runtime.Serialization

<Assembly: EdmSchemaAttribute()>
#Region "Contexts"

#End Region

#Region "Entities"

    ''' <summary>
    ''' No Metadoc Comments
    ''' </summary>
    <EdmEntityTypeAttribute(NamespaceName:="MaratonModel", Name:="sysdiagrams")> _
    <Serializable()> _
    <DataContractAttribute(IsReference:=True)> _
    Public Class sysdiagrams
        Inherits EntityObject
        #Region "Factory Method"
    
        ''' <summary>
        ''' Create a new sysdiagrams object.
        ''' </summary>
        ''' <param name="name">Initial value of the name property.</param>
        ''' <param name="principal_id">Initial value of the principal_id property.</param>
        ''' <param name="diagram_id">Initial value of the diagram_id property.</param>
        Public Shared Function Createsysdiagrams(ByVal name As Global.System.String, ByVal principal_id As Global.System.Int32, ByVal diagram_id As Global.System.Int32) As sysdiagrams
            Dim sysdiagram As New sysdiagrams
            sysdiagram.name = name
            sysdiagram.principal_id = principal_id
            sysdiagram.diagram_id = diagram_id
            Return sysdiagram
        End Function

        #End Region

        #Region "Primitive Properties"
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property name() As Global.System.String
            Get
                Return Me._name
            End Get
            Set(ByVal value As Global.System.String)
                Me.ReportPropertyChanging("name")
                Me._name = StructuralObject.SetValidValue(value, False)
                Me.ReportPropertyChanged("name")
            End Set
        End Property
        Private _name As Global.System.String
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property principal_id() As Global.System.Int32
            Get
                Return Me._principal_id
            End Get
            Set(ByVal value As Global.System.Int32)
                Me.ReportPropertyChanging("principal_id")
                Me._principal_id = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("principal_id")
            End Set
        End Property
        Private _principal_id As Global.System.Int32
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False), _
         DataMemberAttribute()> _
        Public Property diagram_id() As Global.System.Int32
            Get
                Return Me._diagram_id
            End Get
            Set(ByVal value As Global.System.Int32)
                If Me._diagram_id <> value Then
                    Me.ReportPropertyChanging("diagram_id")
                    Me._diagram_id = StructuralObject.SetValidValue(value)
                    Me.ReportPropertyChanged("diagram_id")
                End If
            End Set
        End Property
        Private _diagram_id As Global.System.Int32
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), _
         DataMemberAttribute()> _
        Public Property version() As Global.System.Nullable(Of Global.System.Int32)
            Get
                Return Me._version
            End Get
            Set(ByVal value As Global.System.Nullable(Of Global.System.Int32))
                Me.ReportPropertyChanging("version")
                Me._version = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("version")
            End Set
        End Property
        Private _version As Global.System.Nullable(Of Global.System.Int32)
    
        ''' <summary>
        ''' No Metadoc Comments
        ''' </summary>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), _
         DataMemberAttribute()> _
        Public Property definition() As Global.System.Byte()
            Get
                Return StructuralObject.GetValidValue(Me._definition)
            End Get
            Set(ByVal value As Global.System.Byte())
                Me.ReportPropertyChanging("definition")
                Me._definition = StructuralObject.SetValidValue(value, True)
                Me.ReportPropertyChanged("definition")
            End Set
        End Property
        Private _definition As Global.System.Byte()

        #End Region

    End Class
#End Region
