Namespace My.Resources

    'A strongly typed resource module for the strings in Resources.resx.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("TorteNia.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property a1() As String
            Get
                Return ResourceManager.GetString("a1")
            End Get
        End Property

        Friend ReadOnly Property a2() As String
            Get
                Return ResourceManager.GetString("a2")
            End Get
        End Property

        Friend ReadOnly Property a3() As String
            Get
                Return ResourceManager.GetString("a3")
            End Get
        End Property

        Friend ReadOnly Property a4() As String
            Get
                Return ResourceManager.GetString("a4")
            End Get
        End Property

        Friend ReadOnly Property a5() As String
            Get
                Return ResourceManager.GetString("a5")
            End Get
        End Property

        Friend ReadOnly Property b1() As String
            Get
                Return ResourceManager.GetString("b1")
            End Get
        End Property

        Friend ReadOnly Property b2() As String
            Get
                Return ResourceManager.GetString("b2")
            End Get
        End Property

        Friend ReadOnly Property b3() As String
            Get
                Return ResourceManager.GetString("b3")
            End Get
        End Property

        Friend ReadOnly Property b4() As String
            Get
                Return ResourceManager.GetString("b4")
            End Get
        End Property

        Friend ReadOnly Property b5() As String
            Get
                Return ResourceManager.GetString("b5")
            End Get
        End Property

        Friend ReadOnly Property Nice0() As String
            Get
                Return ResourceManager.GetString("Nice0")
            End Get
        End Property

        Friend ReadOnly Property Nice2() As String
            Get
                Return ResourceManager.GetString("Nice2")
            End Get
        End Property

        Friend ReadOnly Property Nice4() As String
            Get
                Return ResourceManager.GetString("Nice4")
            End Get
        End Property

        Friend ReadOnly Property Nice99() As String
            Get
                Return ResourceManager.GetString("Nice99")
            End Get
        End Property
    End Module
End Namespace
