'------------------------------------------------------------------------------
' Images that the files name (My.Resources.Resources.X), each a blank 16x16 placeholder.
'------------------------------------------------------------------------------

Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Friend ReadOnly Property AddTableHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property Calendar_scheduleHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property CheckGrammarHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property CheckSpellingHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property compareversionsHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property CopyHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property csv() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property DeleteHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property DoubleRightArrowHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property download_FTP_00() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property Edit_UndoHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property EditInformationHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property excel() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property FillUpHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property Filter2HS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property FindHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property Help() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property ico_ball_green() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property ico_ball_red() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property ico_ball_yel() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property ImportXMLHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property MoveToFolderHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property NewDocumentHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property openHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property OptionsHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property OptionsHS1() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property PrintHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property PrintPreviewHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property ProtectFormHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property RefreshDocViewHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property sair() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property saveHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property SendToBackHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property SUM() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property SychronizeListHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property TextboxHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property WarningHS() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property
    End Module
End Namespace
