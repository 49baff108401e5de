Namespace My.Resources
    ''' <summary>
    ''' The pictures the forms show. Each is a PNG embedded from My Project/Resources; the pictures
    ''' that were not at hand are blank placeholders of the named size.
    ''' </summary>
    Friend Module Resources
        Private Function GetImage(ByVal pi_strName As String) As Global.System.Drawing.Bitmap
            Return New Global.System.Drawing.Bitmap(GetType(Resources).Assembly.GetManifestResourceStream("QuadeTo." & pi_strName & ".png"))
        End Function

        Friend ReadOnly Property search_13() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("search_13")
            End Get
        End Property

        Friend ReadOnly Property undo_26() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("undo_26")
            End Get
        End Property

        Friend ReadOnly Property delete_26() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("delete_26")
            End Get
        End Property

        Friend ReadOnly Property save_26() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("save_26")
            End Get
        End Property

        Friend ReadOnly Property printer_26() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("printer_26")
            End Get
        End Property

        Friend ReadOnly Property plus_26() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("plus_26")
            End Get
        End Property

        Friend ReadOnly Property edit_26() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("edit_26")
            End Get
        End Property

        Friend ReadOnly Property minus_26() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("minus_26")
            End Get
        End Property

        Friend ReadOnly Property checkmark_26() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("checkmark_26")
            End Get
        End Property

        Friend ReadOnly Property plus2_13() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("plus2_13")
            End Get
        End Property

        Friend ReadOnly Property minus2_13() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("minus2_13")
            End Get
        End Property

        Friend ReadOnly Property undo_13() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("undo_13")
            End Get
        End Property

        Friend ReadOnly Property checkmark_13() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("checkmark_13")
            End Get
        End Property

        Friend ReadOnly Property undo_32() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("undo_32")
            End Get
        End Property

        Friend ReadOnly Property checkmark_32() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("checkmark_32")
            End Get
        End Property

        Friend ReadOnly Property search_26() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("search_26")
            End Get
        End Property

        Friend ReadOnly Property refresh_26() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("refresh_26")
            End Get
        End Property

        Friend ReadOnly Property plus2_32() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("plus2_32")
            End Get
        End Property

        Friend ReadOnly Property obsabexretail_288x84() As Global.System.Drawing.Bitmap
            Get
                Return GetImage("obsabexretail_288x84")
            End Get
        End Property
    End Module
End Namespace
