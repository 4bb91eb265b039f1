Option Strict Off
Option Explicit On

Partial Public Class SK002_DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SK002_DTRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_42() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_42Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_42' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_42Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_43() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_43Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_43' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_43Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_44() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_44Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_44' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_44Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_45() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_45Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_45' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_45Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_46() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_46Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_46' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_46Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_47() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_47Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_47' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_47Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_48() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_48Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_48' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_48Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_1' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_4' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_5' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_6() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_6' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_7() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_7' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_8() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_8' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_9() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_9' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_10() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_10' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_11() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_11' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_12() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_12' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_13() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_13' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_14() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_14' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_15() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_15' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_16() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_16' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_17() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_17' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_18() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_18' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_19() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_19' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_20() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_20' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_21() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_21' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_22() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_22' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_23() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_23' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_24() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_24' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_25() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_25' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_26() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_26' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_27() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_27' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_CODE_V_NAME_28() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_CODE_V_NAME_28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_CODE_V_NAME_28' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_CODE_V_NAME_28Column) = value
            End Set
        End Property
        
    End Class
    
End Class
