Option Strict Off
Option Explicit On

Partial Public Class SK001_DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SK001_DTRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_24() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_24' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_25() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_25' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_26() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_26' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_27() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_27' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_28() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_28' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_29() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_29' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_30() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_30' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_RIYOU_ED_TIME_31() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_RIYOU_ED_TIME_31' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_RIYOU_ED_TIME_31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_1' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_4' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_5' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_6() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_6' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_7() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_7' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_8() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_8' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_9() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_9' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_10() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_10' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_11() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_11' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_12() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_12' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_13() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_13' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_14() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_14' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_15() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_15' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_16() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_16' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_17() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_17' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_18() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_18' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_19() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_19' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_20() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_20' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_21() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_21' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_22() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_22' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_23() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_23' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_24() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_24' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_25() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_25' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_26() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_26' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_27() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_27' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_28() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_28' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_28Column) = value
            End Set
        End Property
        
    End Class
    
End Class
