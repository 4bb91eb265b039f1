Option Strict Off
Option Explicit On

Partial Public Class SK002_DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SK002_DTRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_SEIKYUCD_3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_SEIKYUCD_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_SEIKYUCD_3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_SEIKYUCD_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_SEIKYUCD_4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_SEIKYUCD_4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_SEIKYUCD_4' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_SEIKYUCD_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_SEIKYUCD_5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_SEIKYUCD_5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_SEIKYUCD_5' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_SEIKYUCD_5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_SEIKYUCD_6() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_SEIKYUCD_6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_SEIKYUCD_6' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_SEIKYUCD_6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_SEIKYUCD_7() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_SEIKYUCD_7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_SEIKYUCD_7' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_SEIKYUCD_7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_SEIKYUCD_8() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_SEIKYUCD_8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_SEIKYUCD_8' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_SEIKYUCD_8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_SEIKYUCD_9() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_SEIKYUCD_9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_SEIKYUCD_9' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_SEIKYUCD_9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_SEIKYUCD_10() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_SEIKYUCD_10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_SEIKYUCD_10' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_SEIKYUCD_10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_SEIKYUCD_11() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_SEIKYUCD_11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_SEIKYUCD_11' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_SEIKYUCD_11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_SEIKYUCD_12() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_SEIKYUCD_12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_SEIKYUCD_12' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_SEIKYUCD_12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_CODE_V_NAME_1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_CODE_V_NAME_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_CODE_V_NAME_1' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_CODE_V_NAME_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_CODE_V_NAME_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_CODE_V_NAME_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_CODE_V_NAME_2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_CODE_V_NAME_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_CODE_V_NAME_3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_CODE_V_NAME_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_CODE_V_NAME_3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_CODE_V_NAME_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_CODE_V_NAME_4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_CODE_V_NAME_4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_CODE_V_NAME_4' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_CODE_V_NAME_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_CODE_V_NAME_5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_CODE_V_NAME_5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_CODE_V_NAME_5' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_CODE_V_NAME_5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_CODE_V_NAME_6() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_CODE_V_NAME_6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_CODE_V_NAME_6' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_CODE_V_NAME_6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_CODE_V_NAME_7() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_CODE_V_NAME_7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_CODE_V_NAME_7' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_CODE_V_NAME_7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_CODE_V_NAME_8() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_CODE_V_NAME_8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_CODE_V_NAME_8' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_CODE_V_NAME_8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_CODE_V_NAME_9() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_CODE_V_NAME_9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_CODE_V_NAME_9' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_CODE_V_NAME_9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_CODE_V_NAME_10() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_CODE_V_NAME_10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_CODE_V_NAME_10' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_CODE_V_NAME_10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_CODE_V_NAME_11() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_CODE_V_NAME_11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_CODE_V_NAME_11' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_CODE_V_NAME_11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_CODE_V_NAME_12() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_CODE_V_NAME_12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_CODE_V_NAME_12' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_CODE_V_NAME_12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_KINGAKU_1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_KINGAKU_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_KINGAKU_1' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_KINGAKU_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_KINGAKU_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_KINGAKU_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_KINGAKU_2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_KINGAKU_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_KINGAKU_3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_KINGAKU_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_KINGAKU_3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_KINGAKU_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_KINGAKU_4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_KINGAKU_4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_KINGAKU_4' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_KINGAKU_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_KINGAKU_5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_KINGAKU_5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_KINGAKU_5' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_KINGAKU_5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_KINGAKU_6() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_KINGAKU_6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_KINGAKU_6' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_KINGAKU_6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_KINGAKU_7() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_KINGAKU_7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_KINGAKU_7' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_KINGAKU_7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_KINGAKU_8() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_KINGAKU_8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_KINGAKU_8' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_KINGAKU_8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_KINGAKU_9() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_KINGAKU_9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_KINGAKU_9' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_KINGAKU_9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_KINGAKU_10() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_KINGAKU_10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_KINGAKU_10' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_KINGAKU_10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_KINGAKU_11() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_KINGAKU_11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_KINGAKU_11' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_KINGAKU_11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_KINGAKU_12() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.E_KINGAKU_12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'E_KINGAKU_12' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.E_KINGAKU_12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ENCHOUGAKU_SHOKEI() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.ENCHOUGAKU_SHOKEIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'ENCHOUGAKU_SHOKEI' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.ENCHOUGAKU_SHOKEIColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
