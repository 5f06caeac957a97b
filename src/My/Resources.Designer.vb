Namespace My.Resources

    ''' <summary>
    ''' The strongly typed strings of Resources.resx.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("BloggerBackup.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' Blogger's blog-list feed, http://www.blogger.com/feeds/default/blogs.
        ''' </summary>
        Friend ReadOnly Property Blogger30FeedsURL() As String
            Get
                Return ResourceManager.GetString("Blogger30FeedsURL")
            End Get
        End Property

        ''' <summary>
        ''' http://www.blogger.com/, the entropy that protects the proxy password.
        ''' </summary>
        Friend ReadOnly Property BlogURL() As String
            Get
                Return ResourceManager.GetString("BlogURL")
            End Get
        End Property
    End Module
End Namespace
