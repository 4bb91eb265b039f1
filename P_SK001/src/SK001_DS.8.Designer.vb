Option Strict Off
Option Explicit On

Partial Public Class SK001_DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SK001_DTRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_7() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_CODE_V_NAME_7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_CODE_V_NAME_7' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_CODE_V_NAME_7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_8() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_CODE_V_NAME_8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_CODE_V_NAME_8' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_CODE_V_NAME_8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_9() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_CODE_V_NAME_9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_CODE_V_NAME_9' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_CODE_V_NAME_9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_10() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_CODE_V_NAME_10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_CODE_V_NAME_10' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_CODE_V_NAME_10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_11() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_CODE_V_NAME_11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_CODE_V_NAME_11' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_CODE_V_NAME_11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_12() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_CODE_V_NAME_12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_CODE_V_NAME_12' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_CODE_V_NAME_12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_KINGAKU_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_KINGAKU_1' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_KINGAKU_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_KINGAKU_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_KINGAKU_2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_KINGAKU_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_KINGAKU_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_KINGAKU_3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_KINGAKU_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_KINGAKU_4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_KINGAKU_4' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_KINGAKU_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_KINGAKU_5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_KINGAKU_5' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_KINGAKU_5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_6() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_KINGAKU_6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_KINGAKU_6' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_KINGAKU_6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_7() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_KINGAKU_7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_KINGAKU_7' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_KINGAKU_7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_8() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_KINGAKU_8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_KINGAKU_8' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_KINGAKU_8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_9() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_KINGAKU_9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_KINGAKU_9' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_KINGAKU_9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_10() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_KINGAKU_10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_KINGAKU_10' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_KINGAKU_10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_11() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_KINGAKU_11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_KINGAKU_11' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_KINGAKU_11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_KINGAKU_12() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.J_KINGAKU_12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'J_KINGAKU_12' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.J_KINGAKU_12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_1' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_4' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_5' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_6() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_6' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_7() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_7' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_8() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_8' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_9() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_9' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_10() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_10' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_11() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_11' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_12() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_12' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_13() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_13' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_14() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_14' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_15() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_15' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_16() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_16' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_17() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_17' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YOUBI_18() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YOUBI_18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YOUBI_18' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YOUBI_18Column) = value
            End Set
        End Property
        
    End Class
    
End Class
