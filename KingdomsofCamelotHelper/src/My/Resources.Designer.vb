Option Strict On
Option Explicit On


Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up the images in My\Resources.resx.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Kingdoms_of_Camelot_Helper.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        Private Function GetBitmap(ByVal Name As String) As Global.System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(Name, resourceCulture), Global.System.Drawing.Bitmap)
        End Function

        Friend ReadOnly Property add() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("add")
            End Get
        End Property

        Friend ReadOnly Property application_form_edit() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("application_form_edit")
            End Get
        End Property

        Friend ReadOnly Property delete() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("delete")
            End Get
        End Property

        Friend ReadOnly Property refresh2() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("refresh2")
            End Get
        End Property

        Friend ReadOnly Property zoom_in() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("zoom_in")
            End Get
        End Property

        Friend ReadOnly Property zoom_out() As Global.System.Drawing.Bitmap
            Get
                Return GetBitmap("zoom_out")
            End Get
        End Property
    End Module
End Namespace
