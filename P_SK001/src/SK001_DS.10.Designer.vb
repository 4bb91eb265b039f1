Option Strict Off
Option Explicit On

Partial Public Class SK001_DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SK001_DTRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ST_TIME_22() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ST_TIME_22' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ST_TIME_23() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ST_TIME_23' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ST_TIME_24() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ST_TIME_24' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ST_TIME_25() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ST_TIME_25' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ST_TIME_26() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ST_TIME_26' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ST_TIME_27() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ST_TIME_27' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ST_TIME_28() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ST_TIME_28' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ST_TIME_29() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ST_TIME_29' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ST_TIME_30() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ST_TIME_30' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ST_TIME_31() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ST_TIME_31' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ST_TIME_31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_1' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_4' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_5' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_6() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_6' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_7() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_7' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_8() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_8' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_9() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_9' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_10() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_10' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_11() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_11' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_12() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_12' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_13() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_13' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_14() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_14' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_15() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_15' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_16() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_16' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_17() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_17' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_18() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_18' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_19() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_19' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_20() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_20' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_21() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_21' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_22() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_22' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_23() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_23' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_23Column) = value
            End Set
        End Property
        
    End Class
    
End Class
