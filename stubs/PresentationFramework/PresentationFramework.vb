' Stand-in for WPF's PresentationFramework, which Mono lacks: only the base classes of the Admin's windows and
' pages, so that Mono can list the types of MaratonAdmin.exe (EF does so when it maps the entity classes).
' Besides, what Utilidad and Mensaje read: the current Application, its Properties (the session user) and its
' resource dictionaries. Nothing else of WPF runs: a test that reaches a window or a message box fails.
Namespace System.Windows
    Public Class Application
        Private Shared _current As Application
        Public Sub New()
            _current = Me
        End Sub
        Public Shared ReadOnly Property Current As Application
            Get
                Return _current
            End Get
        End Property
        Public ReadOnly Property Properties As Collections.IDictionary = New Collections.Hashtable()
        Public ReadOnly Property Resources As New ResourceDictionary()
    End Class
    Public Class ResourceDictionary
        Public ReadOnly Property MergedDictionaries As New Collections.ObjectModel.Collection(Of ResourceDictionary)
        ' No message dictionary is loaded here, so every text is Nothing.
        Default Public ReadOnly Property Item(key As Object) As Object
            Get
                Return Nothing
            End Get
        End Property
    End Class
    Public Class Window
    End Class
End Namespace

Namespace System.Windows.Controls
    Public Class Page
    End Class
    Public Class UserControl
    End Class
End Namespace
