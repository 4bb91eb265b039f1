Option Strict Off
Option Explicit On

Partial Public Class SK001_DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SK001_DTRow
        Inherits Global.System.Data.DataRow
        
        Private tableSK001_DT As SK001_DTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SHORTTIME_WEEKDAY_START() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.SHORTTIME_WEEKDAY_STARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'SHORTTIME_WEEKDAY_START' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.SHORTTIME_WEEKDAY_STARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SHORTTIME_WEEKDAY_END() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.SHORTTIME_WEEKDAY_ENDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'SHORTTIME_WEEKDAY_END' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.SHORTTIME_WEEKDAY_ENDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SHORTTIME_SUT_START() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.SHORTTIME_SUT_STARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'SHORTTIME_SUT_START' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.SHORTTIME_SUT_STARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SHORTTIME_SUT_END() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.SHORTTIME_SUT_ENDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'SHORTTIME_SUT_END' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.SHORTTIME_SUT_ENDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_1' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_4' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_5' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_6() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_6' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_7() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_7' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_8() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_8' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_9() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_9' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_10() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_10' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_11() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_11' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_12() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_12' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_13() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_13' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_14() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_14' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_15() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_15' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_16() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_16' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_17() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_17' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_18() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_18' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_19() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_19' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_20() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_20' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_21() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_21' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_22() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_22' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_23() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_23' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_24() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_24' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_25() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_25' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_26() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_26' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_27() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_27' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_SEIKYUCD_28() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_SEIKYUCD_28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_SEIKYUCD_28' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_SEIKYUCD_28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_CODE_V_NAME_1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_CODE_V_NAME_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_CODE_V_NAME_1' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_CODE_V_NAME_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_CODE_V_NAME_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_CODE_V_NAME_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_CODE_V_NAME_2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_CODE_V_NAME_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property K_CODE_V_NAME_3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.K_CODE_V_NAME_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'K_CODE_V_NAME_3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.K_CODE_V_NAME_3Column) = value
            End Set
        End Property
        
    End Class
    
End Class
