Option Strict Off
Option Explicit On

Partial Public Class SK002_DS
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class SK002_DTRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_16() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_16' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_17() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_17' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_18() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_18' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_19() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_19' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_20() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_20' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_21() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_21' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_22() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_22' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_23() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_23' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_24() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_24' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_25() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_25' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_26() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_26' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_27() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_27' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_28() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_28' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_29() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_29' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_30() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_30' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_31() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_31' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_32() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_32Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_32' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_32Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_33() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_33Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_33' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_33Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_34() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_34Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_34' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_34Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_35() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_35Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_35' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_35Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_36() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_36Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_36' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_36Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_37() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_37Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_37' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_37Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_38() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_38Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_38' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_38Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_39() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_39Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_39' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_39Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_40() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_40Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_40' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_40Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_41() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_41Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_41' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_41Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_42() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_42Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_42' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_42Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_43() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_43Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_43' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_43Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_44() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_44Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_44' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_44Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_45() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_45Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_45' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_45Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_46() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_46Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_46' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_46Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_47() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_47Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_47' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_47Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_48() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_48Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_48' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_48Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JYOSEIGAKU_SISETSU() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.JYOSEIGAKU_SISETSUColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'JYOSEIGAKU_SISETSU' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.JYOSEIGAKU_SISETSUColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_SEIKYUCD_1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_SEIKYUCD_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_SEIKYUCD_1' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_SEIKYUCD_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_SEIKYUCD_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_SEIKYUCD_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_SEIKYUCD_2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_SEIKYUCD_2Column) = value
            End Set
        End Property
        
    End Class
    
End Class
