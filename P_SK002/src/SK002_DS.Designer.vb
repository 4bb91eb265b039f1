Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlRootAttribute("SK002_DS"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class SK002_DS
    Inherits Global.System.Data.DataSet
    
    Private tableSK002_DT As SK002_DTDataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SK002_DT() As SK002_DTDataTable
        Get
            Return Me.tableSK002_DT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "SK002_DS"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/SK002_DS.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableSK002_DT = New SK002_DTDataTable()
        MyBase.Tables.Add(Me.tableSK002_DT)
    End Sub
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable()>  _
    Partial Public Class SK002_DTDataTable
        Inherits Global.System.Data.TypedTableBase(Of SK002_DTRow)
        
        Private columnSHIKYUTAISYO_DATE As Global.System.Data.DataColumn
        
        Private columnSHISETSU_NO As Global.System.Data.DataColumn
        
        Private columnSHISETSU_ADDRESS As Global.System.Data.DataColumn
        
        Private columnSHISETSU_NAME As Global.System.Data.DataColumn
        
        Private columnCHIIKI_KBN As Global.System.Data.DataColumn
        
        Private columnKOURITSU_KBN As Global.System.Data.DataColumn
        
        Private columnKAISHOTIME_WEEKDAY_START As Global.System.Data.DataColumn
        
        Private columnKAISHOTIME_WEEKDAY_END As Global.System.Data.DataColumn
        
        Private columnKAISHOTIME_SUT_START As Global.System.Data.DataColumn
        
        Private columnKAISHOTIME_SUT_END As Global.System.Data.DataColumn
        
        Private columnSTDKAISHOTIME_WEEKDAY_START As Global.System.Data.DataColumn
        
        Private columnSTDKAISHOTIME_WEEKDAY_END As Global.System.Data.DataColumn
        
        Private columnSTDKAISHOTIME_SUT_START As Global.System.Data.DataColumn
        
        Private columnSTDKAISHOTIME_SUT_END As Global.System.Data.DataColumn
        
        Private columnSHORTKAISHOTIME_WEEKDAY_START As Global.System.Data.DataColumn
        
        Private columnSHORTKAISHOTIME_WEEKDAY_END As Global.System.Data.DataColumn
        
        Private columnSHORTKAISHOTIME_SUT_START As Global.System.Data.DataColumn
        
        Private columnSHORTKAISHOTIME_SUT_END As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_1 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_2 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_3 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_4 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_5 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_6 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_7 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_8 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_9 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_10 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_11 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_12 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_13 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_14 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_15 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_16 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_17 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_18 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_19 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_20 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_21 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_22 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_23 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_24 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_25 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_26 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_27 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_28 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_29 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_30 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_31 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_32 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_33 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_34 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_35 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_36 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_37 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_38 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_39 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_40 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_41 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_42 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_43 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_44 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_45 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_46 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_47 As Global.System.Data.DataColumn
        
        Private columnJ_SEIKYUCD_48 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_1 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_2 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_3 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_4 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_5 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_6 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_7 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_8 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_9 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_10 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_11 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_12 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_13 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_14 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_15 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_16 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_17 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_18 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_19 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_20 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_21 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_22 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_23 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_24 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_25 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_26 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_27 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_28 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_29 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_30 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_31 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_32 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_33 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_34 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_35 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_36 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_37 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_38 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_39 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_40 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_41 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_42 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_43 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_44 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_45 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_46 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_47 As Global.System.Data.DataColumn
        
        Private columnJ_CODE_V_NAME_48 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_1 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_2 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_3 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_4 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_5 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_6 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_7 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_8 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_9 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_10 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_11 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_12 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_13 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_14 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_15 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_16 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_17 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_18 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_19 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_20 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_21 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_22 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_23 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_24 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_25 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_26 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_27 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_28 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_29 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_30 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_31 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_32 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_33 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_34 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_35 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_36 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_37 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_38 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_39 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_40 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_41 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_42 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_43 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_44 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_45 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_46 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_47 As Global.System.Data.DataColumn
        
        Private columnJ_KINGAKU_48 As Global.System.Data.DataColumn
        
        Private columnJYOSEIGAKU_SISETSU As Global.System.Data.DataColumn
        
        Private columnE_SEIKYUCD_1 As Global.System.Data.DataColumn
        
        Private columnE_SEIKYUCD_2 As Global.System.Data.DataColumn
        
        Private columnE_SEIKYUCD_3 As Global.System.Data.DataColumn
        
        Private columnE_SEIKYUCD_4 As Global.System.Data.DataColumn
        
        Private columnE_SEIKYUCD_5 As Global.System.Data.DataColumn
        
        Private columnE_SEIKYUCD_6 As Global.System.Data.DataColumn
        
        Private columnE_SEIKYUCD_7 As Global.System.Data.DataColumn
        
        Private columnE_SEIKYUCD_8 As Global.System.Data.DataColumn
        
        Private columnE_SEIKYUCD_9 As Global.System.Data.DataColumn
        
        Private columnE_SEIKYUCD_10 As Global.System.Data.DataColumn
        
        Private columnE_SEIKYUCD_11 As Global.System.Data.DataColumn
        
        Private columnE_SEIKYUCD_12 As Global.System.Data.DataColumn
        
        Private columnE_CODE_V_NAME_1 As Global.System.Data.DataColumn
        
        Private columnE_CODE_V_NAME_2 As Global.System.Data.DataColumn
        
        Private columnE_CODE_V_NAME_3 As Global.System.Data.DataColumn
        
        Private columnE_CODE_V_NAME_4 As Global.System.Data.DataColumn
        
        Private columnE_CODE_V_NAME_5 As Global.System.Data.DataColumn
        
        Private columnE_CODE_V_NAME_6 As Global.System.Data.DataColumn
        
        Private columnE_CODE_V_NAME_7 As Global.System.Data.DataColumn
        
        Private columnE_CODE_V_NAME_8 As Global.System.Data.DataColumn
        
        Private columnE_CODE_V_NAME_9 As Global.System.Data.DataColumn
        
        Private columnE_CODE_V_NAME_10 As Global.System.Data.DataColumn
        
        Private columnE_CODE_V_NAME_11 As Global.System.Data.DataColumn
        
        Private columnE_CODE_V_NAME_12 As Global.System.Data.DataColumn
        
        Private columnE_KINGAKU_1 As Global.System.Data.DataColumn
        
        Private columnE_KINGAKU_2 As Global.System.Data.DataColumn
        
        Private columnE_KINGAKU_3 As Global.System.Data.DataColumn
        
        Private columnE_KINGAKU_4 As Global.System.Data.DataColumn
        
        Private columnE_KINGAKU_5 As Global.System.Data.DataColumn
        
        Private columnE_KINGAKU_6 As Global.System.Data.DataColumn
        
        Private columnE_KINGAKU_7 As Global.System.Data.DataColumn
        
        Private columnE_KINGAKU_8 As Global.System.Data.DataColumn
        
        Private columnE_KINGAKU_9 As Global.System.Data.DataColumn
        
        Private columnE_KINGAKU_10 As Global.System.Data.DataColumn
        
        Private columnE_KINGAKU_11 As Global.System.Data.DataColumn
        
        Private columnE_KINGAKU_12 As Global.System.Data.DataColumn
        
        Private columnENCHOUGAKU_SHOKEI As Global.System.Data.DataColumn
        
        Private columnENCHOUGAKU_HUTAN As Global.System.Data.DataColumn
        
        Private columnENCHOUGAKU_SISETSU As Global.System.Data.DataColumn
        
        Private columnSONOTAGAKU_SISETSU As Global.System.Data.DataColumn
        
        Private columnSEIKYUGOUKEIGAKU_SISETU As Global.System.Data.DataColumn
        
        Private columnHAN_NO As Global.System.Data.DataColumn
        
        Private columnCITY_CD As Global.System.Data.DataColumn
        
        Private columnKOUTEIKAKAKU_SISETSU As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SK002_DT"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SHIKYUTAISYO_DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSHIKYUTAISYO_DATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SHISETSU_NOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSHISETSU_NO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SHISETSU_ADDRESSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSHISETSU_ADDRESS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SHISETSU_NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSHISETSU_NAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CHIIKI_KBNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHIIKI_KBN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property KOURITSU_KBNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKOURITSU_KBN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property KAISHOTIME_WEEKDAY_STARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKAISHOTIME_WEEKDAY_START
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property KAISHOTIME_WEEKDAY_ENDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKAISHOTIME_WEEKDAY_END
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property KAISHOTIME_SUT_STARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKAISHOTIME_SUT_START
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property KAISHOTIME_SUT_ENDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKAISHOTIME_SUT_END
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property STDKAISHOTIME_WEEKDAY_STARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTDKAISHOTIME_WEEKDAY_START
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property STDKAISHOTIME_WEEKDAY_ENDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTDKAISHOTIME_WEEKDAY_END
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property STDKAISHOTIME_SUT_STARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTDKAISHOTIME_SUT_START
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property STDKAISHOTIME_SUT_ENDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTDKAISHOTIME_SUT_END
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SHORTKAISHOTIME_WEEKDAY_STARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSHORTKAISHOTIME_WEEKDAY_START
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SHORTKAISHOTIME_WEEKDAY_ENDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSHORTKAISHOTIME_WEEKDAY_END
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SHORTKAISHOTIME_SUT_STARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSHORTKAISHOTIME_SUT_START
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SHORTKAISHOTIME_SUT_ENDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSHORTKAISHOTIME_SUT_END
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_32
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_33
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_34
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_35
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_36Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_36
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_37Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_37
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_38Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_38
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_39Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_39
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_40Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_40
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_41Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_41
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_42Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_42
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_43Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_43
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_44Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_44
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_45Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_45
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_46Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_46
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_47Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_47
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_SEIKYUCD_48Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_SEIKYUCD_48
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_32
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_33
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_34
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_35
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_36Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_36
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_37Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_37
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_38Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_38
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_39Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_39
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_40Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_40
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_41Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_41
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_42Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_42
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_43Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_43
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_44Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_44
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_45Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_45
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_46Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_46
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_47Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_47
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_CODE_V_NAME_48Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_CODE_V_NAME_48
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_32
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_33
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_34
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_35
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_36Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_36
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_37Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_37
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_38Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_38
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_39Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_39
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_40Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_40
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_41Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_41
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_42Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_42
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_43Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_43
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_44Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_44
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_45Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_45
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_46Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_46
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_47Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_47
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property J_KINGAKU_48Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_KINGAKU_48
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JYOSEIGAKU_SISETSUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJYOSEIGAKU_SISETSU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_SEIKYUCD_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_SEIKYUCD_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_SEIKYUCD_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_SEIKYUCD_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_SEIKYUCD_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_SEIKYUCD_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_SEIKYUCD_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_SEIKYUCD_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_SEIKYUCD_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_SEIKYUCD_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_SEIKYUCD_6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_SEIKYUCD_6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_SEIKYUCD_7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_SEIKYUCD_7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_SEIKYUCD_8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_SEIKYUCD_8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_SEIKYUCD_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_SEIKYUCD_9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_SEIKYUCD_10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_SEIKYUCD_10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_SEIKYUCD_11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_SEIKYUCD_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_SEIKYUCD_12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_SEIKYUCD_12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_CODE_V_NAME_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_CODE_V_NAME_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_CODE_V_NAME_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_CODE_V_NAME_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_CODE_V_NAME_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_CODE_V_NAME_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_CODE_V_NAME_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_CODE_V_NAME_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_CODE_V_NAME_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_CODE_V_NAME_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_CODE_V_NAME_6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_CODE_V_NAME_6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_CODE_V_NAME_7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_CODE_V_NAME_7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_CODE_V_NAME_8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_CODE_V_NAME_8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_CODE_V_NAME_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_CODE_V_NAME_9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_CODE_V_NAME_10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_CODE_V_NAME_10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_CODE_V_NAME_11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_CODE_V_NAME_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_CODE_V_NAME_12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_CODE_V_NAME_12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_KINGAKU_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_KINGAKU_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_KINGAKU_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_KINGAKU_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_KINGAKU_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_KINGAKU_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_KINGAKU_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_KINGAKU_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_KINGAKU_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_KINGAKU_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_KINGAKU_6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_KINGAKU_6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_KINGAKU_7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_KINGAKU_7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_KINGAKU_8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_KINGAKU_8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_KINGAKU_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_KINGAKU_9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_KINGAKU_10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_KINGAKU_10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_KINGAKU_11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_KINGAKU_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_KINGAKU_12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_KINGAKU_12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ENCHOUGAKU_SHOKEIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnENCHOUGAKU_SHOKEI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ENCHOUGAKU_HUTANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnENCHOUGAKU_HUTAN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ENCHOUGAKU_SISETSUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnENCHOUGAKU_SISETSU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SONOTAGAKU_SISETSUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSONOTAGAKU_SISETSU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SEIKYUGOUKEIGAKU_SISETUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSEIKYUGOUKEIGAKU_SISETU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HAN_NOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHAN_NO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CITY_CDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCITY_CD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property KOUTEIKAKAKU_SISETSUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKOUTEIKAKAKU_SISETSU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSK002_DTRow( _
                    ByVal SHIKYUTAISYO_DATE As String,  _
                    ByVal SHISETSU_NO As String,  _
                    ByVal SHISETSU_ADDRESS As String,  _
                    ByVal SHISETSU_NAME As String,  _
                    ByVal CHIIKI_KBN As String,  _
                    ByVal KOURITSU_KBN As String,  _
                    ByVal KAISHOTIME_WEEKDAY_START As String,  _
                    ByVal KAISHOTIME_WEEKDAY_END As String,  _
                    ByVal KAISHOTIME_SUT_START As String,  _
                    ByVal KAISHOTIME_SUT_END As String,  _
                    ByVal STDKAISHOTIME_WEEKDAY_START As String,  _
                    ByVal STDKAISHOTIME_WEEKDAY_END As String,  _
                    ByVal STDKAISHOTIME_SUT_START As String,  _
                    ByVal STDKAISHOTIME_SUT_END As String,  _
                    ByVal SHORTKAISHOTIME_WEEKDAY_START As String,  _
                    ByVal SHORTKAISHOTIME_WEEKDAY_END As String,  _
                    ByVal SHORTKAISHOTIME_SUT_START As String,  _
                    ByVal SHORTKAISHOTIME_SUT_END As String,  _
                    ByVal J_SEIKYUCD_1 As String,  _
                    ByVal J_SEIKYUCD_2 As String,  _
                    ByVal J_SEIKYUCD_3 As String,  _
                    ByVal J_SEIKYUCD_4 As String,  _
                    ByVal J_SEIKYUCD_5 As String,  _
                    ByVal J_SEIKYUCD_6 As String,  _
                    ByVal J_SEIKYUCD_7 As String,  _
                    ByVal J_SEIKYUCD_8 As String,  _
                    ByVal J_SEIKYUCD_9 As String,  _
                    ByVal J_SEIKYUCD_10 As String,  _
                    ByVal J_SEIKYUCD_11 As String,  _
                    ByVal J_SEIKYUCD_12 As String,  _
                    ByVal J_SEIKYUCD_13 As String,  _
                    ByVal J_SEIKYUCD_14 As String,  _
                    ByVal J_SEIKYUCD_15 As String,  _
                    ByVal J_SEIKYUCD_16 As String,  _
                    ByVal J_SEIKYUCD_17 As String,  _
                    ByVal J_SEIKYUCD_18 As String,  _
                    ByVal J_SEIKYUCD_19 As String,  _
                    ByVal J_SEIKYUCD_20 As String,  _
                    ByVal J_SEIKYUCD_21 As String,  _
                    ByVal J_SEIKYUCD_22 As String,  _
                    ByVal J_SEIKYUCD_23 As String,  _
                    ByVal J_SEIKYUCD_24 As String,  _
                    ByVal J_SEIKYUCD_25 As String,  _
                    ByVal J_SEIKYUCD_26 As String,  _
                    ByVal J_SEIKYUCD_27 As String,  _
                    ByVal J_SEIKYUCD_28 As String,  _
                    ByVal J_SEIKYUCD_29 As String,  _
                    ByVal J_SEIKYUCD_30 As String,  _
                    ByVal J_SEIKYUCD_31 As String,  _
                    ByVal J_SEIKYUCD_32 As String,  _
                    ByVal J_SEIKYUCD_33 As String,  _
                    ByVal J_SEIKYUCD_34 As String,  _
                    ByVal J_SEIKYUCD_35 As String,  _
                    ByVal J_SEIKYUCD_36 As String,  _
                    ByVal J_SEIKYUCD_37 As String,  _
                    ByVal J_SEIKYUCD_38 As String,  _
                    ByVal J_SEIKYUCD_39 As String,  _
                    ByVal J_SEIKYUCD_40 As String,  _
                    ByVal J_SEIKYUCD_41 As String,  _
                    ByVal J_SEIKYUCD_42 As String,  _
                    ByVal J_SEIKYUCD_43 As String,  _
                    ByVal J_SEIKYUCD_44 As String,  _
                    ByVal J_SEIKYUCD_45 As String,  _
                    ByVal J_SEIKYUCD_46 As String,  _
                    ByVal J_SEIKYUCD_47 As String,  _
                    ByVal J_SEIKYUCD_48 As String,  _
                    ByVal J_CODE_V_NAME_1 As String,  _
                    ByVal J_CODE_V_NAME_2 As String,  _
                    ByVal J_CODE_V_NAME_3 As String,  _
                    ByVal J_CODE_V_NAME_4 As String,  _
                    ByVal J_CODE_V_NAME_5 As String,  _
                    ByVal J_CODE_V_NAME_6 As String,  _
                    ByVal J_CODE_V_NAME_7 As String,  _
                    ByVal J_CODE_V_NAME_8 As String,  _
                    ByVal J_CODE_V_NAME_9 As String,  _
                    ByVal J_CODE_V_NAME_10 As String,  _
                    ByVal J_CODE_V_NAME_11 As String,  _
                    ByVal J_CODE_V_NAME_12 As String,  _
                    ByVal J_CODE_V_NAME_13 As String,  _
                    ByVal J_CODE_V_NAME_14 As String,  _
                    ByVal J_CODE_V_NAME_15 As String,  _
                    ByVal J_CODE_V_NAME_16 As String,  _
                    ByVal J_CODE_V_NAME_17 As String,  _
                    ByVal J_CODE_V_NAME_18 As String,  _
                    ByVal J_CODE_V_NAME_19 As String,  _
                    ByVal J_CODE_V_NAME_20 As String,  _
                    ByVal J_CODE_V_NAME_21 As String,  _
                    ByVal J_CODE_V_NAME_22 As String,  _
                    ByVal J_CODE_V_NAME_23 As String,  _
                    ByVal J_CODE_V_NAME_24 As String,  _
                    ByVal J_CODE_V_NAME_25 As String,  _
                    ByVal J_CODE_V_NAME_26 As String,  _
                    ByVal J_CODE_V_NAME_27 As String,  _
                    ByVal J_CODE_V_NAME_28 As String,  _
                    ByVal J_CODE_V_NAME_29 As String,  _
                    ByVal J_CODE_V_NAME_30 As String,  _
                    ByVal J_CODE_V_NAME_31 As String,  _
                    ByVal J_CODE_V_NAME_32 As String,  _
                    ByVal J_CODE_V_NAME_33 As String,  _
                    ByVal J_CODE_V_NAME_34 As String,  _
                    ByVal J_CODE_V_NAME_35 As String,  _
                    ByVal J_CODE_V_NAME_36 As String,  _
                    ByVal J_CODE_V_NAME_37 As String,  _
                    ByVal J_CODE_V_NAME_38 As String,  _
                    ByVal J_CODE_V_NAME_39 As String,  _
                    ByVal J_CODE_V_NAME_40 As String,  _
                    ByVal J_CODE_V_NAME_41 As String,  _
                    ByVal J_CODE_V_NAME_42 As String,  _
                    ByVal J_CODE_V_NAME_43 As String,  _
                    ByVal J_CODE_V_NAME_44 As String,  _
                    ByVal J_CODE_V_NAME_45 As String,  _
                    ByVal J_CODE_V_NAME_46 As String,  _
                    ByVal J_CODE_V_NAME_47 As String,  _
                    ByVal J_CODE_V_NAME_48 As String,  _
                    ByVal J_KINGAKU_1 As String,  _
                    ByVal J_KINGAKU_2 As String,  _
                    ByVal J_KINGAKU_3 As String,  _
                    ByVal J_KINGAKU_4 As String,  _
                    ByVal J_KINGAKU_5 As String,  _
                    ByVal J_KINGAKU_6 As String,  _
                    ByVal J_KINGAKU_7 As String,  _
                    ByVal J_KINGAKU_8 As String,  _
                    ByVal J_KINGAKU_9 As String,  _
                    ByVal J_KINGAKU_10 As String,  _
                    ByVal J_KINGAKU_11 As String,  _
                    ByVal J_KINGAKU_12 As String,  _
                    ByVal J_KINGAKU_13 As String,  _
                    ByVal J_KINGAKU_14 As String,  _
                    ByVal J_KINGAKU_15 As String,  _
                    ByVal J_KINGAKU_16 As String,  _
                    ByVal J_KINGAKU_17 As String,  _
                    ByVal J_KINGAKU_18 As String,  _
                    ByVal J_KINGAKU_19 As String,  _
                    ByVal J_KINGAKU_20 As String,  _
                    ByVal J_KINGAKU_21 As String,  _
                    ByVal J_KINGAKU_22 As String,  _
                    ByVal J_KINGAKU_23 As String,  _
                    ByVal J_KINGAKU_24 As String,  _
                    ByVal J_KINGAKU_25 As String,  _
                    ByVal J_KINGAKU_26 As String,  _
                    ByVal J_KINGAKU_27 As String,  _
                    ByVal J_KINGAKU_28 As String,  _
                    ByVal J_KINGAKU_29 As String,  _
                    ByVal J_KINGAKU_30 As String,  _
                    ByVal J_KINGAKU_31 As String,  _
                    ByVal J_KINGAKU_32 As String,  _
                    ByVal J_KINGAKU_33 As String,  _
                    ByVal J_KINGAKU_34 As String,  _
                    ByVal J_KINGAKU_35 As String,  _
                    ByVal J_KINGAKU_36 As String,  _
                    ByVal J_KINGAKU_37 As String,  _
                    ByVal J_KINGAKU_38 As String,  _
                    ByVal J_KINGAKU_39 As String,  _
                    ByVal J_KINGAKU_40 As String,  _
                    ByVal J_KINGAKU_41 As String,  _
                    ByVal J_KINGAKU_42 As String,  _
                    ByVal J_KINGAKU_43 As String,  _
                    ByVal J_KINGAKU_44 As String,  _
                    ByVal J_KINGAKU_45 As String,  _
                    ByVal J_KINGAKU_46 As String,  _
                    ByVal J_KINGAKU_47 As String,  _
                    ByVal J_KINGAKU_48 As String,  _
                    ByVal JYOSEIGAKU_SISETSU As String,  _
                    ByVal E_SEIKYUCD_1 As String,  _
                    ByVal E_SEIKYUCD_2 As String,  _
                    ByVal E_SEIKYUCD_3 As String,  _
                    ByVal E_SEIKYUCD_4 As String,  _
                    ByVal E_SEIKYUCD_5 As String,  _
                    ByVal E_SEIKYUCD_6 As String,  _
                    ByVal E_SEIKYUCD_7 As String,  _
                    ByVal E_SEIKYUCD_8 As String,  _
                    ByVal E_SEIKYUCD_9 As String,  _
                    ByVal E_SEIKYUCD_10 As String,  _
                    ByVal E_SEIKYUCD_11 As String,  _
                    ByVal E_SEIKYUCD_12 As String,  _
                    ByVal E_CODE_V_NAME_1 As String,  _
                    ByVal E_CODE_V_NAME_2 As String,  _
                    ByVal E_CODE_V_NAME_3 As String,  _
                    ByVal E_CODE_V_NAME_4 As String,  _
                    ByVal E_CODE_V_NAME_5 As String,  _
                    ByVal E_CODE_V_NAME_6 As String,  _
                    ByVal E_CODE_V_NAME_7 As String,  _
                    ByVal E_CODE_V_NAME_8 As String,  _
                    ByVal E_CODE_V_NAME_9 As String,  _
                    ByVal E_CODE_V_NAME_10 As String,  _
                    ByVal E_CODE_V_NAME_11 As String,  _
                    ByVal E_CODE_V_NAME_12 As String,  _
                    ByVal E_KINGAKU_1 As String,  _
                    ByVal E_KINGAKU_2 As String,  _
                    ByVal E_KINGAKU_3 As String,  _
                    ByVal E_KINGAKU_4 As String,  _
                    ByVal E_KINGAKU_5 As String,  _
                    ByVal E_KINGAKU_6 As String,  _
                    ByVal E_KINGAKU_7 As String,  _
                    ByVal E_KINGAKU_8 As String,  _
                    ByVal E_KINGAKU_9 As String,  _
                    ByVal E_KINGAKU_10 As String,  _
                    ByVal E_KINGAKU_11 As String,  _
                    ByVal E_KINGAKU_12 As String,  _
                    ByVal ENCHOUGAKU_SHOKEI As String,  _
                    ByVal ENCHOUGAKU_HUTAN As String,  _
                    ByVal ENCHOUGAKU_SISETSU As String,  _
                    ByVal SONOTAGAKU_SISETSU As String,  _
                    ByVal SEIKYUGOUKEIGAKU_SISETU As String,  _
                    ByVal HAN_NO As String,  _
                    ByVal CITY_CD As String,  _
                    ByVal KOUTEIKAKAKU_SISETSU As String) As SK002_DTRow
            Dim rowSK002_DTRow As SK002_DTRow = CType(Me.NewRow,SK002_DTRow)
            Dim columnValuesArray() As Object = New Object() {SHIKYUTAISYO_DATE, SHISETSU_NO, SHISETSU_ADDRESS, SHISETSU_NAME, CHIIKI_KBN, KOURITSU_KBN, KAISHOTIME_WEEKDAY_START, KAISHOTIME_WEEKDAY_END, KAISHOTIME_SUT_START, KAISHOTIME_SUT_END, STDKAISHOTIME_WEEKDAY_START, STDKAISHOTIME_WEEKDAY_END, STDKAISHOTIME_SUT_START, STDKAISHOTIME_SUT_END, SHORTKAISHOTIME_WEEKDAY_START, SHORTKAISHOTIME_WEEKDAY_END, SHORTKAISHOTIME_SUT_START, SHORTKAISHOTIME_SUT_END, J_SEIKYUCD_1, J_SEIKYUCD_2, J_SEIKYUCD_3, J_SEIKYUCD_4, J_SEIKYUCD_5, J_SEIKYUCD_6, J_SEIKYUCD_7, J_SEIKYUCD_8, J_SEIKYUCD_9, J_SEIKYUCD_10, J_SEIKYUCD_11, J_SEIKYUCD_12, J_SEIKYUCD_13, J_SEIKYUCD_14, J_SEIKYUCD_15, J_SEIKYUCD_16, J_SEIKYUCD_17, J_SEIKYUCD_18, J_SEIKYUCD_19, J_SEIKYUCD_20, J_SEIKYUCD_21, J_SEIKYUCD_22, J_SEIKYUCD_23, J_SEIKYUCD_24, J_SEIKYUCD_25, J_SEIKYUCD_26, J_SEIKYUCD_27, J_SEIKYUCD_28, J_SEIKYUCD_29, J_SEIKYUCD_30, J_SEIKYUCD_31, J_SEIKYUCD_32, J_SEIKYUCD_33, J_SEIKYUCD_34, J_SEIKYUCD_35, J_SEIKYUCD_36, J_SEIKYUCD_37, J_SEIKYUCD_38, J_SEIKYUCD_39, J_SEIKYUCD_40, J_SEIKYUCD_41, J_SEIKYUCD_42, J_SEIKYUCD_43, J_SEIKYUCD_44, J_SEIKYUCD_45, J_SEIKYUCD_46, J_SEIKYUCD_47, J_SEIKYUCD_48, J_CODE_V_NAME_1, J_CODE_V_NAME_2, J_CODE_V_NAME_3, J_CODE_V_NAME_4, J_CODE_V_NAME_5, J_CODE_V_NAME_6, J_CODE_V_NAME_7, J_CODE_V_NAME_8, J_CODE_V_NAME_9, J_CODE_V_NAME_10, J_CODE_V_NAME_11, J_CODE_V_NAME_12, J_CODE_V_NAME_13, J_CODE_V_NAME_14, J_CODE_V_NAME_15, J_CODE_V_NAME_16, J_CODE_V_NAME_17, J_CODE_V_NAME_18, J_CODE_V_NAME_19, J_CODE_V_NAME_20, J_CODE_V_NAME_21, J_CODE_V_NAME_22, J_CODE_V_NAME_23, J_CODE_V_NAME_24, J_CODE_V_NAME_25, J_CODE_V_NAME_26, J_CODE_V_NAME_27, J_CODE_V_NAME_28, J_CODE_V_NAME_29, J_CODE_V_NAME_30, J_CODE_V_NAME_31, J_CODE_V_NAME_32, J_CODE_V_NAME_33, J_CODE_V_NAME_34, J_CODE_V_NAME_35, J_CODE_V_NAME_36, J_CODE_V_NAME_37, J_CODE_V_NAME_38, J_CODE_V_NAME_39, J_CODE_V_NAME_40, J_CODE_V_NAME_41, J_CODE_V_NAME_42, J_CODE_V_NAME_43, J_CODE_V_NAME_44, J_CODE_V_NAME_45, J_CODE_V_NAME_46, J_CODE_V_NAME_47, J_CODE_V_NAME_48, J_KINGAKU_1, J_KINGAKU_2, J_KINGAKU_3, J_KINGAKU_4, J_KINGAKU_5, J_KINGAKU_6, J_KINGAKU_7, J_KINGAKU_8, J_KINGAKU_9, J_KINGAKU_10, J_KINGAKU_11, J_KINGAKU_12, J_KINGAKU_13, J_KINGAKU_14, J_KINGAKU_15, J_KINGAKU_16, J_KINGAKU_17, J_KINGAKU_18, J_KINGAKU_19, J_KINGAKU_20, J_KINGAKU_21, J_KINGAKU_22, J_KINGAKU_23, J_KINGAKU_24, J_KINGAKU_25, J_KINGAKU_26, J_KINGAKU_27, J_KINGAKU_28, J_KINGAKU_29, J_KINGAKU_30, J_KINGAKU_31, J_KINGAKU_32, J_KINGAKU_33, J_KINGAKU_34, J_KINGAKU_35, J_KINGAKU_36, J_KINGAKU_37, J_KINGAKU_38, J_KINGAKU_39, J_KINGAKU_40, J_KINGAKU_41, J_KINGAKU_42, J_KINGAKU_43, J_KINGAKU_44, J_KINGAKU_45, J_KINGAKU_46, J_KINGAKU_47, J_KINGAKU_48, JYOSEIGAKU_SISETSU, E_SEIKYUCD_1, E_SEIKYUCD_2, E_SEIKYUCD_3, E_SEIKYUCD_4, E_SEIKYUCD_5, E_SEIKYUCD_6, E_SEIKYUCD_7, E_SEIKYUCD_8, E_SEIKYUCD_9, E_SEIKYUCD_10, E_SEIKYUCD_11, E_SEIKYUCD_12, E_CODE_V_NAME_1, E_CODE_V_NAME_2, E_CODE_V_NAME_3, E_CODE_V_NAME_4, E_CODE_V_NAME_5, E_CODE_V_NAME_6, E_CODE_V_NAME_7, E_CODE_V_NAME_8, E_CODE_V_NAME_9, E_CODE_V_NAME_10, E_CODE_V_NAME_11, E_CODE_V_NAME_12, E_KINGAKU_1, E_KINGAKU_2, E_KINGAKU_3, E_KINGAKU_4, E_KINGAKU_5, E_KINGAKU_6, E_KINGAKU_7, E_KINGAKU_8, E_KINGAKU_9, E_KINGAKU_10, E_KINGAKU_11, E_KINGAKU_12, ENCHOUGAKU_SHOKEI, ENCHOUGAKU_HUTAN, ENCHOUGAKU_SISETSU, SONOTAGAKU_SISETSU, SEIKYUGOUKEIGAKU_SISETU, HAN_NO, CITY_CD, KOUTEIKAKAKU_SISETSU}
            rowSK002_DTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSK002_DTRow)
            Return rowSK002_DTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SK002_DTDataTable = CType(MyBase.Clone,SK002_DTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SK002_DTDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SK002_DTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SK002_DTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnSHIKYUTAISYO_DATE = MyBase.Columns("SHIKYUTAISYO_DATE")
            Me.columnSHISETSU_NO = MyBase.Columns("SHISETSU_NO")
            Me.columnSHISETSU_ADDRESS = MyBase.Columns("SHISETSU_ADDRESS")
            Me.columnSHISETSU_NAME = MyBase.Columns("SHISETSU_NAME")
            Me.columnCHIIKI_KBN = MyBase.Columns("CHIIKI_KBN")
            Me.columnKOURITSU_KBN = MyBase.Columns("KOURITSU_KBN")
            Me.columnKAISHOTIME_WEEKDAY_START = MyBase.Columns("KAISHOTIME_WEEKDAY_START")
            Me.columnKAISHOTIME_WEEKDAY_END = MyBase.Columns("KAISHOTIME_WEEKDAY_END")
            Me.columnKAISHOTIME_SUT_START = MyBase.Columns("KAISHOTIME_SUT_START")
            Me.columnKAISHOTIME_SUT_END = MyBase.Columns("KAISHOTIME_SUT_END")
            Me.columnSTDKAISHOTIME_WEEKDAY_START = MyBase.Columns("STDKAISHOTIME_WEEKDAY_START")
            Me.columnSTDKAISHOTIME_WEEKDAY_END = MyBase.Columns("STDKAISHOTIME_WEEKDAY_END")
            Me.columnSTDKAISHOTIME_SUT_START = MyBase.Columns("STDKAISHOTIME_SUT_START")
            Me.columnSTDKAISHOTIME_SUT_END = MyBase.Columns("STDKAISHOTIME_SUT_END")
            Me.columnSHORTKAISHOTIME_WEEKDAY_START = MyBase.Columns("SHORTKAISHOTIME_WEEKDAY_START")
            Me.columnSHORTKAISHOTIME_WEEKDAY_END = MyBase.Columns("SHORTKAISHOTIME_WEEKDAY_END")
            Me.columnSHORTKAISHOTIME_SUT_START = MyBase.Columns("SHORTKAISHOTIME_SUT_START")
            Me.columnSHORTKAISHOTIME_SUT_END = MyBase.Columns("SHORTKAISHOTIME_SUT_END")
            Me.columnJ_SEIKYUCD_1 = MyBase.Columns("J_SEIKYUCD_1")
            Me.columnJ_SEIKYUCD_2 = MyBase.Columns("J_SEIKYUCD_2")
            Me.columnJ_SEIKYUCD_3 = MyBase.Columns("J_SEIKYUCD_3")
            Me.columnJ_SEIKYUCD_4 = MyBase.Columns("J_SEIKYUCD_4")
            Me.columnJ_SEIKYUCD_5 = MyBase.Columns("J_SEIKYUCD_5")
            Me.columnJ_SEIKYUCD_6 = MyBase.Columns("J_SEIKYUCD_6")
            Me.columnJ_SEIKYUCD_7 = MyBase.Columns("J_SEIKYUCD_7")
            Me.columnJ_SEIKYUCD_8 = MyBase.Columns("J_SEIKYUCD_8")
            Me.columnJ_SEIKYUCD_9 = MyBase.Columns("J_SEIKYUCD_9")
            Me.columnJ_SEIKYUCD_10 = MyBase.Columns("J_SEIKYUCD_10")
            Me.columnJ_SEIKYUCD_11 = MyBase.Columns("J_SEIKYUCD_11")
            Me.columnJ_SEIKYUCD_12 = MyBase.Columns("J_SEIKYUCD_12")
            Me.columnJ_SEIKYUCD_13 = MyBase.Columns("J_SEIKYUCD_13")
            Me.columnJ_SEIKYUCD_14 = MyBase.Columns("J_SEIKYUCD_14")
            Me.columnJ_SEIKYUCD_15 = MyBase.Columns("J_SEIKYUCD_15")
            Me.columnJ_SEIKYUCD_16 = MyBase.Columns("J_SEIKYUCD_16")
            Me.columnJ_SEIKYUCD_17 = MyBase.Columns("J_SEIKYUCD_17")
            Me.columnJ_SEIKYUCD_18 = MyBase.Columns("J_SEIKYUCD_18")
            Me.columnJ_SEIKYUCD_19 = MyBase.Columns("J_SEIKYUCD_19")
            Me.columnJ_SEIKYUCD_20 = MyBase.Columns("J_SEIKYUCD_20")
            Me.columnJ_SEIKYUCD_21 = MyBase.Columns("J_SEIKYUCD_21")
            Me.columnJ_SEIKYUCD_22 = MyBase.Columns("J_SEIKYUCD_22")
            Me.columnJ_SEIKYUCD_23 = MyBase.Columns("J_SEIKYUCD_23")
            Me.columnJ_SEIKYUCD_24 = MyBase.Columns("J_SEIKYUCD_24")
            Me.columnJ_SEIKYUCD_25 = MyBase.Columns("J_SEIKYUCD_25")
            Me.columnJ_SEIKYUCD_26 = MyBase.Columns("J_SEIKYUCD_26")
            Me.columnJ_SEIKYUCD_27 = MyBase.Columns("J_SEIKYUCD_27")
            Me.columnJ_SEIKYUCD_28 = MyBase.Columns("J_SEIKYUCD_28")
            Me.columnJ_SEIKYUCD_29 = MyBase.Columns("J_SEIKYUCD_29")
            Me.columnJ_SEIKYUCD_30 = MyBase.Columns("J_SEIKYUCD_30")
            Me.columnJ_SEIKYUCD_31 = MyBase.Columns("J_SEIKYUCD_31")
            Me.columnJ_SEIKYUCD_32 = MyBase.Columns("J_SEIKYUCD_32")
            Me.columnJ_SEIKYUCD_33 = MyBase.Columns("J_SEIKYUCD_33")
            Me.columnJ_SEIKYUCD_34 = MyBase.Columns("J_SEIKYUCD_34")
            Me.columnJ_SEIKYUCD_35 = MyBase.Columns("J_SEIKYUCD_35")
            Me.columnJ_SEIKYUCD_36 = MyBase.Columns("J_SEIKYUCD_36")
            Me.columnJ_SEIKYUCD_37 = MyBase.Columns("J_SEIKYUCD_37")
            Me.columnJ_SEIKYUCD_38 = MyBase.Columns("J_SEIKYUCD_38")
            Me.columnJ_SEIKYUCD_39 = MyBase.Columns("J_SEIKYUCD_39")
            Me.columnJ_SEIKYUCD_40 = MyBase.Columns("J_SEIKYUCD_40")
            Me.columnJ_SEIKYUCD_41 = MyBase.Columns("J_SEIKYUCD_41")
            Me.columnJ_SEIKYUCD_42 = MyBase.Columns("J_SEIKYUCD_42")
            Me.columnJ_SEIKYUCD_43 = MyBase.Columns("J_SEIKYUCD_43")
            Me.columnJ_SEIKYUCD_44 = MyBase.Columns("J_SEIKYUCD_44")
            Me.columnJ_SEIKYUCD_45 = MyBase.Columns("J_SEIKYUCD_45")
            Me.columnJ_SEIKYUCD_46 = MyBase.Columns("J_SEIKYUCD_46")
            Me.columnJ_SEIKYUCD_47 = MyBase.Columns("J_SEIKYUCD_47")
            Me.columnJ_SEIKYUCD_48 = MyBase.Columns("J_SEIKYUCD_48")
            Me.columnJ_CODE_V_NAME_1 = MyBase.Columns("J_CODE_V_NAME_1")
            Me.columnJ_CODE_V_NAME_2 = MyBase.Columns("J_CODE_V_NAME_2")
            Me.columnJ_CODE_V_NAME_3 = MyBase.Columns("J_CODE_V_NAME_3")
            Me.columnJ_CODE_V_NAME_4 = MyBase.Columns("J_CODE_V_NAME_4")
            Me.columnJ_CODE_V_NAME_5 = MyBase.Columns("J_CODE_V_NAME_5")
            Me.columnJ_CODE_V_NAME_6 = MyBase.Columns("J_CODE_V_NAME_6")
            Me.columnJ_CODE_V_NAME_7 = MyBase.Columns("J_CODE_V_NAME_7")
            Me.columnJ_CODE_V_NAME_8 = MyBase.Columns("J_CODE_V_NAME_8")
            Me.columnJ_CODE_V_NAME_9 = MyBase.Columns("J_CODE_V_NAME_9")
            Me.columnJ_CODE_V_NAME_10 = MyBase.Columns("J_CODE_V_NAME_10")
            Me.columnJ_CODE_V_NAME_11 = MyBase.Columns("J_CODE_V_NAME_11")
            Me.columnJ_CODE_V_NAME_12 = MyBase.Columns("J_CODE_V_NAME_12")
            Me.columnJ_CODE_V_NAME_13 = MyBase.Columns("J_CODE_V_NAME_13")
            Me.columnJ_CODE_V_NAME_14 = MyBase.Columns("J_CODE_V_NAME_14")
            Me.columnJ_CODE_V_NAME_15 = MyBase.Columns("J_CODE_V_NAME_15")
            Me.columnJ_CODE_V_NAME_16 = MyBase.Columns("J_CODE_V_NAME_16")
            Me.columnJ_CODE_V_NAME_17 = MyBase.Columns("J_CODE_V_NAME_17")
            Me.columnJ_CODE_V_NAME_18 = MyBase.Columns("J_CODE_V_NAME_18")
            Me.columnJ_CODE_V_NAME_19 = MyBase.Columns("J_CODE_V_NAME_19")
            Me.columnJ_CODE_V_NAME_20 = MyBase.Columns("J_CODE_V_NAME_20")
            Me.columnJ_CODE_V_NAME_21 = MyBase.Columns("J_CODE_V_NAME_21")
            Me.columnJ_CODE_V_NAME_22 = MyBase.Columns("J_CODE_V_NAME_22")
            Me.columnJ_CODE_V_NAME_23 = MyBase.Columns("J_CODE_V_NAME_23")
            Me.columnJ_CODE_V_NAME_24 = MyBase.Columns("J_CODE_V_NAME_24")
            Me.columnJ_CODE_V_NAME_25 = MyBase.Columns("J_CODE_V_NAME_25")
            Me.columnJ_CODE_V_NAME_26 = MyBase.Columns("J_CODE_V_NAME_26")
            Me.columnJ_CODE_V_NAME_27 = MyBase.Columns("J_CODE_V_NAME_27")
            Me.columnJ_CODE_V_NAME_28 = MyBase.Columns("J_CODE_V_NAME_28")
            Me.columnJ_CODE_V_NAME_29 = MyBase.Columns("J_CODE_V_NAME_29")
            Me.columnJ_CODE_V_NAME_30 = MyBase.Columns("J_CODE_V_NAME_30")
            Me.columnJ_CODE_V_NAME_31 = MyBase.Columns("J_CODE_V_NAME_31")
            Me.columnJ_CODE_V_NAME_32 = MyBase.Columns("J_CODE_V_NAME_32")
            Me.columnJ_CODE_V_NAME_33 = MyBase.Columns("J_CODE_V_NAME_33")
            Me.columnJ_CODE_V_NAME_34 = MyBase.Columns("J_CODE_V_NAME_34")
            Me.columnJ_CODE_V_NAME_35 = MyBase.Columns("J_CODE_V_NAME_35")
            Me.columnJ_CODE_V_NAME_36 = MyBase.Columns("J_CODE_V_NAME_36")
            Me.columnJ_CODE_V_NAME_37 = MyBase.Columns("J_CODE_V_NAME_37")
            Me.columnJ_CODE_V_NAME_38 = MyBase.Columns("J_CODE_V_NAME_38")
            Me.columnJ_CODE_V_NAME_39 = MyBase.Columns("J_CODE_V_NAME_39")
            Me.columnJ_CODE_V_NAME_40 = MyBase.Columns("J_CODE_V_NAME_40")
            Me.columnJ_CODE_V_NAME_41 = MyBase.Columns("J_CODE_V_NAME_41")
            Me.columnJ_CODE_V_NAME_42 = MyBase.Columns("J_CODE_V_NAME_42")
            Me.columnJ_CODE_V_NAME_43 = MyBase.Columns("J_CODE_V_NAME_43")
            Me.columnJ_CODE_V_NAME_44 = MyBase.Columns("J_CODE_V_NAME_44")
            Me.columnJ_CODE_V_NAME_45 = MyBase.Columns("J_CODE_V_NAME_45")
            Me.columnJ_CODE_V_NAME_46 = MyBase.Columns("J_CODE_V_NAME_46")
            Me.columnJ_CODE_V_NAME_47 = MyBase.Columns("J_CODE_V_NAME_47")
            Me.columnJ_CODE_V_NAME_48 = MyBase.Columns("J_CODE_V_NAME_48")
            Me.columnJ_KINGAKU_1 = MyBase.Columns("J_KINGAKU_1")
            Me.columnJ_KINGAKU_2 = MyBase.Columns("J_KINGAKU_2")
            Me.columnJ_KINGAKU_3 = MyBase.Columns("J_KINGAKU_3")
            Me.columnJ_KINGAKU_4 = MyBase.Columns("J_KINGAKU_4")
            Me.columnJ_KINGAKU_5 = MyBase.Columns("J_KINGAKU_5")
            Me.columnJ_KINGAKU_6 = MyBase.Columns("J_KINGAKU_6")
            Me.columnJ_KINGAKU_7 = MyBase.Columns("J_KINGAKU_7")
            Me.columnJ_KINGAKU_8 = MyBase.Columns("J_KINGAKU_8")
            Me.columnJ_KINGAKU_9 = MyBase.Columns("J_KINGAKU_9")
            Me.columnJ_KINGAKU_10 = MyBase.Columns("J_KINGAKU_10")
            Me.columnJ_KINGAKU_11 = MyBase.Columns("J_KINGAKU_11")
            Me.columnJ_KINGAKU_12 = MyBase.Columns("J_KINGAKU_12")
            Me.columnJ_KINGAKU_13 = MyBase.Columns("J_KINGAKU_13")
            Me.columnJ_KINGAKU_14 = MyBase.Columns("J_KINGAKU_14")
            Me.columnJ_KINGAKU_15 = MyBase.Columns("J_KINGAKU_15")
            Me.columnJ_KINGAKU_16 = MyBase.Columns("J_KINGAKU_16")
            Me.columnJ_KINGAKU_17 = MyBase.Columns("J_KINGAKU_17")
            Me.columnJ_KINGAKU_18 = MyBase.Columns("J_KINGAKU_18")
            Me.columnJ_KINGAKU_19 = MyBase.Columns("J_KINGAKU_19")
            Me.columnJ_KINGAKU_20 = MyBase.Columns("J_KINGAKU_20")
            Me.columnJ_KINGAKU_21 = MyBase.Columns("J_KINGAKU_21")
            Me.columnJ_KINGAKU_22 = MyBase.Columns("J_KINGAKU_22")
            Me.columnJ_KINGAKU_23 = MyBase.Columns("J_KINGAKU_23")
            Me.columnJ_KINGAKU_24 = MyBase.Columns("J_KINGAKU_24")
            Me.columnJ_KINGAKU_25 = MyBase.Columns("J_KINGAKU_25")
            Me.columnJ_KINGAKU_26 = MyBase.Columns("J_KINGAKU_26")
            Me.columnJ_KINGAKU_27 = MyBase.Columns("J_KINGAKU_27")
            Me.columnJ_KINGAKU_28 = MyBase.Columns("J_KINGAKU_28")
            Me.columnJ_KINGAKU_29 = MyBase.Columns("J_KINGAKU_29")
            Me.columnJ_KINGAKU_30 = MyBase.Columns("J_KINGAKU_30")
            Me.columnJ_KINGAKU_31 = MyBase.Columns("J_KINGAKU_31")
            Me.columnJ_KINGAKU_32 = MyBase.Columns("J_KINGAKU_32")
            Me.columnJ_KINGAKU_33 = MyBase.Columns("J_KINGAKU_33")
            Me.columnJ_KINGAKU_34 = MyBase.Columns("J_KINGAKU_34")
            Me.columnJ_KINGAKU_35 = MyBase.Columns("J_KINGAKU_35")
            Me.columnJ_KINGAKU_36 = MyBase.Columns("J_KINGAKU_36")
            Me.columnJ_KINGAKU_37 = MyBase.Columns("J_KINGAKU_37")
            Me.columnJ_KINGAKU_38 = MyBase.Columns("J_KINGAKU_38")
            Me.columnJ_KINGAKU_39 = MyBase.Columns("J_KINGAKU_39")
            Me.columnJ_KINGAKU_40 = MyBase.Columns("J_KINGAKU_40")
            Me.columnJ_KINGAKU_41 = MyBase.Columns("J_KINGAKU_41")
            Me.columnJ_KINGAKU_42 = MyBase.Columns("J_KINGAKU_42")
            Me.columnJ_KINGAKU_43 = MyBase.Columns("J_KINGAKU_43")
            Me.columnJ_KINGAKU_44 = MyBase.Columns("J_KINGAKU_44")
            Me.columnJ_KINGAKU_45 = MyBase.Columns("J_KINGAKU_45")
            Me.columnJ_KINGAKU_46 = MyBase.Columns("J_KINGAKU_46")
            Me.columnJ_KINGAKU_47 = MyBase.Columns("J_KINGAKU_47")
            Me.columnJ_KINGAKU_48 = MyBase.Columns("J_KINGAKU_48")
            Me.columnJYOSEIGAKU_SISETSU = MyBase.Columns("JYOSEIGAKU_SISETSU")
            Me.columnE_SEIKYUCD_1 = MyBase.Columns("E_SEIKYUCD_1")
            Me.columnE_SEIKYUCD_2 = MyBase.Columns("E_SEIKYUCD_2")
            Me.columnE_SEIKYUCD_3 = MyBase.Columns("E_SEIKYUCD_3")
            Me.columnE_SEIKYUCD_4 = MyBase.Columns("E_SEIKYUCD_4")
            Me.columnE_SEIKYUCD_5 = MyBase.Columns("E_SEIKYUCD_5")
            Me.columnE_SEIKYUCD_6 = MyBase.Columns("E_SEIKYUCD_6")
            Me.columnE_SEIKYUCD_7 = MyBase.Columns("E_SEIKYUCD_7")
            Me.columnE_SEIKYUCD_8 = MyBase.Columns("E_SEIKYUCD_8")
            Me.columnE_SEIKYUCD_9 = MyBase.Columns("E_SEIKYUCD_9")
            Me.columnE_SEIKYUCD_10 = MyBase.Columns("E_SEIKYUCD_10")
            Me.columnE_SEIKYUCD_11 = MyBase.Columns("E_SEIKYUCD_11")
            Me.columnE_SEIKYUCD_12 = MyBase.Columns("E_SEIKYUCD_12")
            Me.columnE_CODE_V_NAME_1 = MyBase.Columns("E_CODE_V_NAME_1")
            Me.columnE_CODE_V_NAME_2 = MyBase.Columns("E_CODE_V_NAME_2")
            Me.columnE_CODE_V_NAME_3 = MyBase.Columns("E_CODE_V_NAME_3")
            Me.columnE_CODE_V_NAME_4 = MyBase.Columns("E_CODE_V_NAME_4")
            Me.columnE_CODE_V_NAME_5 = MyBase.Columns("E_CODE_V_NAME_5")
            Me.columnE_CODE_V_NAME_6 = MyBase.Columns("E_CODE_V_NAME_6")
            Me.columnE_CODE_V_NAME_7 = MyBase.Columns("E_CODE_V_NAME_7")
            Me.columnE_CODE_V_NAME_8 = MyBase.Columns("E_CODE_V_NAME_8")
            Me.columnE_CODE_V_NAME_9 = MyBase.Columns("E_CODE_V_NAME_9")
            Me.columnE_CODE_V_NAME_10 = MyBase.Columns("E_CODE_V_NAME_10")
            Me.columnE_CODE_V_NAME_11 = MyBase.Columns("E_CODE_V_NAME_11")
            Me.columnE_CODE_V_NAME_12 = MyBase.Columns("E_CODE_V_NAME_12")
            Me.columnE_KINGAKU_1 = MyBase.Columns("E_KINGAKU_1")
            Me.columnE_KINGAKU_2 = MyBase.Columns("E_KINGAKU_2")
            Me.columnE_KINGAKU_3 = MyBase.Columns("E_KINGAKU_3")
            Me.columnE_KINGAKU_4 = MyBase.Columns("E_KINGAKU_4")
            Me.columnE_KINGAKU_5 = MyBase.Columns("E_KINGAKU_5")
            Me.columnE_KINGAKU_6 = MyBase.Columns("E_KINGAKU_6")
            Me.columnE_KINGAKU_7 = MyBase.Columns("E_KINGAKU_7")
            Me.columnE_KINGAKU_8 = MyBase.Columns("E_KINGAKU_8")
            Me.columnE_KINGAKU_9 = MyBase.Columns("E_KINGAKU_9")
            Me.columnE_KINGAKU_10 = MyBase.Columns("E_KINGAKU_10")
            Me.columnE_KINGAKU_11 = MyBase.Columns("E_KINGAKU_11")
            Me.columnE_KINGAKU_12 = MyBase.Columns("E_KINGAKU_12")
            Me.columnENCHOUGAKU_SHOKEI = MyBase.Columns("ENCHOUGAKU_SHOKEI")
            Me.columnENCHOUGAKU_HUTAN = MyBase.Columns("ENCHOUGAKU_HUTAN")
            Me.columnENCHOUGAKU_SISETSU = MyBase.Columns("ENCHOUGAKU_SISETSU")
            Me.columnSONOTAGAKU_SISETSU = MyBase.Columns("SONOTAGAKU_SISETSU")
            Me.columnSEIKYUGOUKEIGAKU_SISETU = MyBase.Columns("SEIKYUGOUKEIGAKU_SISETU")
            Me.columnHAN_NO = MyBase.Columns("HAN_NO")
            Me.columnCITY_CD = MyBase.Columns("CITY_CD")
            Me.columnKOUTEIKAKAKU_SISETSU = MyBase.Columns("KOUTEIKAKAKU_SISETSU")
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class SK002_DTRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSK002_DT = CType(Me.Table,SK002_DTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SHIKYUTAISYO_DATE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.SHIKYUTAISYO_DATEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'SHIKYUTAISYO_DATE' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.SHIKYUTAISYO_DATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SHISETSU_NO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.SHISETSU_NOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'SHISETSU_NO' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.SHISETSU_NOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SHISETSU_ADDRESS() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.SHISETSU_ADDRESSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'SHISETSU_ADDRESS' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.SHISETSU_ADDRESSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SHISETSU_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.SHISETSU_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'SHISETSU_NAME' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.SHISETSU_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CHIIKI_KBN() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.CHIIKI_KBNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'CHIIKI_KBN' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.CHIIKI_KBNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property KOURITSU_KBN() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.KOURITSU_KBNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'KOURITSU_KBN' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.KOURITSU_KBNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property KAISHOTIME_WEEKDAY_START() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.KAISHOTIME_WEEKDAY_STARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'KAISHOTIME_WEEKDAY_START' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.KAISHOTIME_WEEKDAY_STARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property KAISHOTIME_WEEKDAY_END() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.KAISHOTIME_WEEKDAY_ENDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'KAISHOTIME_WEEKDAY_END' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.KAISHOTIME_WEEKDAY_ENDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property KAISHOTIME_SUT_START() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.KAISHOTIME_SUT_STARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'KAISHOTIME_SUT_START' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.KAISHOTIME_SUT_STARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property KAISHOTIME_SUT_END() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.KAISHOTIME_SUT_ENDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'KAISHOTIME_SUT_END' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.KAISHOTIME_SUT_ENDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property STDKAISHOTIME_WEEKDAY_START() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.STDKAISHOTIME_WEEKDAY_STARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'STDKAISHOTIME_WEEKDAY_START' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.STDKAISHOTIME_WEEKDAY_STARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property STDKAISHOTIME_WEEKDAY_END() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.STDKAISHOTIME_WEEKDAY_ENDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'STDKAISHOTIME_WEEKDAY_END' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.STDKAISHOTIME_WEEKDAY_ENDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property STDKAISHOTIME_SUT_START() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.STDKAISHOTIME_SUT_STARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'STDKAISHOTIME_SUT_START' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.STDKAISHOTIME_SUT_STARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property STDKAISHOTIME_SUT_END() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.STDKAISHOTIME_SUT_ENDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'STDKAISHOTIME_SUT_END' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.STDKAISHOTIME_SUT_ENDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SHORTKAISHOTIME_WEEKDAY_START() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.SHORTKAISHOTIME_WEEKDAY_STARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'SHORTKAISHOTIME_WEEKDAY_START' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.SHORTKAISHOTIME_WEEKDAY_STARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SHORTKAISHOTIME_WEEKDAY_END() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.SHORTKAISHOTIME_WEEKDAY_ENDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'SHORTKAISHOTIME_WEEKDAY_END' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.SHORTKAISHOTIME_WEEKDAY_ENDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SHORTKAISHOTIME_SUT_START() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.SHORTKAISHOTIME_SUT_STARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'SHORTKAISHOTIME_SUT_START' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.SHORTKAISHOTIME_SUT_STARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SHORTKAISHOTIME_SUT_END() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.SHORTKAISHOTIME_SUT_ENDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'SHORTKAISHOTIME_SUT_END' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.SHORTKAISHOTIME_SUT_ENDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_1' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_4' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_5' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property J_SEIKYUCD_6() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.J_SEIKYUCD_6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'J_SEIKYUCD_6' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.J_SEIKYUCD_6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ENCHOUGAKU_HUTAN() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.ENCHOUGAKU_HUTANColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'ENCHOUGAKU_HUTAN' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.ENCHOUGAKU_HUTANColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ENCHOUGAKU_SISETSU() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.ENCHOUGAKU_SISETSUColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'ENCHOUGAKU_SISETSU' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.ENCHOUGAKU_SISETSUColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SONOTAGAKU_SISETSU() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.SONOTAGAKU_SISETSUColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'SONOTAGAKU_SISETSU' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.SONOTAGAKU_SISETSUColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SEIKYUGOUKEIGAKU_SISETU() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.SEIKYUGOUKEIGAKU_SISETUColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'SEIKYUGOUKEIGAKU_SISETU' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.SEIKYUGOUKEIGAKU_SISETUColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HAN_NO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.HAN_NOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'HAN_NO' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.HAN_NOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CITY_CD() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.CITY_CDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'CITY_CD' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.CITY_CDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property KOUTEIKAKAKU_SISETSU() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK002_DT.KOUTEIKAKAKU_SISETSUColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK002_DT' にある列 'KOUTEIKAKAKU_SISETSU' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK002_DT.KOUTEIKAKAKU_SISETSUColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
