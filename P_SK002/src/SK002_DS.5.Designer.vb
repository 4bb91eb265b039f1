Option Strict Off
Option Explicit On

Partial Public Class SK002_DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SK002_DTRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_29() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_29' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_30() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_30' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_31() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_31' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_32() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_32Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_32' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_32Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_33() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_33Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_33' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_33Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_34() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_34Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_34' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_34Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_35() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_35Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_35' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_35Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_36() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_36Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_36' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_36Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_37() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_37Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_37' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_37Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_38() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_38Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_38' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_38Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_39() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_39Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_39' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_39Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_40() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_40Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_40' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_40Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_41() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_41Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_41' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_41Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_42() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_42Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_42' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_42Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_43() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_43Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_43' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_43Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_44() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_44Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_44' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_44Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_45() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_45Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_45' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_45Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_46() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_46Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_46' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_46Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_47() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_47Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_47' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_47Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_48() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_48Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_48' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_48Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_1' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_4' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_5' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_6() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_6' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_7() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_7' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_8() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_8' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_9() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_9' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_10() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_10' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_11() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_11' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_12() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_12' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_13() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_13' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_14() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_14' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_15() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_KINGAKU_15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_KINGAKU_15' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_KINGAKU_15Column) = value
            End Set
        End Property
        
    End Class
    
End Class
