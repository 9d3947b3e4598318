Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Data.EntityClient
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Runtime.Serialization

Partial Public Class dbConnection
    Inherits ObjectContext
    
    Private _sysdiagrams As ObjectSet(Of sysdiagrams)

    '''<summary>
    '''There are no comments for sysdiagrams in the schema.
    '''</summary>
    Public ReadOnly Property sysdiagrams() As ObjectSet(Of sysdiagrams)
	Get
	    If (Me._sysdiagrams Is Nothing) Then
		Me._sysdiagrams = MyBase.CreateObjectSet(Of sysdiagrams)("sysdiagrams")
	    End If
	    Return Me._sysdiagrams
	End Get
    End Property

    '''<summary>
    '''There are no comments for sysdiagrams in the schema.
    '''</summary>
    Public Sub AddTosysdiagrams(ByVal sysdiagrams As sysdiagrams)
	MyBase.AddObject("sysdiagrams", sysdiagrams)
    End Sub

End Class
