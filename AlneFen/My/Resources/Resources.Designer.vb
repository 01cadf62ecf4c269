' The images of the main module: blank placeholders under the names the forms use.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("AlneFen.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Calculator() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Calculator"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Calculator1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Calculator1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Calendar_day() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Calendar_day"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Files() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Files"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Home() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Home"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Refresh() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Refresh"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Refresh1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Refresh1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Trash() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Trash"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_down"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_up() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_up"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property chart_up() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("chart_up"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property chart_up1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("chart_up1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property copy() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("copy"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property edit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edit"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lock"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lock1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock_open() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lock_open"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock_time() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lock_time"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mail_send() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("mail_send"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property note_add1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("note_add1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property note_delete1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("note_delete1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property note_edit1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("note_edit1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ok() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ok"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ok1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ok1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property printer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("printer"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property search() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("search"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property settings() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("settings"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property subscription_off() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("subscription_off"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property subscription_on() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("subscription_on"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property subscription_warning() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("subscription_warning"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property undo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("undo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property world() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("world"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
