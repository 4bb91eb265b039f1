Option Strict Off
Option Explicit On

Partial Public Class SK002_DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SK002_DTRow
        Inherits Global.System.Data.DataRow
        
        Private tableSK002_DT As SK002_DTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_7() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_7' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_8() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_8' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_9() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_9' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_10() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_10' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_11() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_11' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_12() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_12' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_13() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_13' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_14() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_14' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_15() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_15' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_16() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_16' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_17() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_17' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_18() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_18' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_19() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_19' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_20() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_20' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_21() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_21' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_22() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_22' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_23() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_23' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_24() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_24' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_25() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_25' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_26() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_26' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_27() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_27' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_28() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_28' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_29() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_29' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_30() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_30' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_31() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_31' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_32() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_32Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_32' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_32Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_33() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_33Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_33' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_33Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_34() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_34Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_34' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_34Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_35() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_35Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_35' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_35Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_36() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_36Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_36' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_36Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_37() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_37Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_37' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_37Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_38() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_38Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_38' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_38Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_39() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_39Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_39' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_39Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_40() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_40Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_40' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_40Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_41() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_41Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_41' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_41Column) = value
            End Set
        End Property
        
    End Class
    
End Class
