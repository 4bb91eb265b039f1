Option Strict Off
Option Explicit On

Partial Public Class SK001_DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SK001_DTRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_29() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_29' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_30() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_30' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_ASA_31() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_ASA_31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_ASA_31' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_ASA_31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_1' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_4' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_5' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_6() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_6' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_7() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_7' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_8() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_8' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_9() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_9' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_10() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_10' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_11() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_11' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_12() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_12' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_13() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_13' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_14() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_14' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_15() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_15' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_16() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_16' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_17() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_17' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_18() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_18' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_19() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_19' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_20() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_20' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_21() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_21' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_22() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_22' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_23() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_23' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_24() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_24' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_25() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_25' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_26() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_26' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_27() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_27' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_28() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_28' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_29() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_29' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_30() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_30' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_YUU_31() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_YUU_31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_YUU_31' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_YUU_31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_HOKA_1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_HOKA_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_HOKA_1' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_HOKA_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_HOKA_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_HOKA_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_HOKA_2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_HOKA_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JI_HOKA_3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JI_HOKA_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JI_HOKA_3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JI_HOKA_3Column) = value
            End Set
        End Property
        
    End Class
    
End Class
