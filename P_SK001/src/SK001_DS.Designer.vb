Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlRootAttribute("SK001_DS"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class SK001_DS
    Inherits Global.System.Data.DataSet
    
    Private tableSK001_DT As SK001_DTDataTable
    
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
    Public ReadOnly Property SK001_DT() As SK001_DTDataTable
        Get
            Return Me.tableSK001_DT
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
        Me.DataSetName = "SK001_DS"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/SK001_DS.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableSK001_DT = New SK001_DTDataTable()
        MyBase.Tables.Add(Me.tableSK001_DT)
    End Sub
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable()>  _
    Partial Public Class SK001_DTDataTable
        Inherits Global.System.Data.TypedTableBase(Of SK001_DTRow)
        
        Private columnSHIKYUTAISYO_DATE As Global.System.Data.DataColumn
        
        Private columnNINTEISHO_NO As Global.System.Data.DataColumn
        
        Private columnJIDOU_NAME As Global.System.Data.DataColumn
        
        Private columnJIDOU_HOGOSHANAME As Global.System.Data.DataColumn
        
        Private columnJIDOU_SEINEN_DATE As Global.System.Data.DataColumn
        
        Private columnJIDOU_CLASS_KBN As Global.System.Data.DataColumn
        
        Private columnSHISETSU_NO As Global.System.Data.DataColumn
        
        Private columnSHISETSU_ADDRESS As Global.System.Data.DataColumn
        
        Private columnSHISETSU_NAME As Global.System.Data.DataColumn
        
        Private columnCHIIKI_KBN As Global.System.Data.DataColumn
        
        Private columnKOURITSU_KBN As Global.System.Data.DataColumn
        
        Private columnNYUSHO_DATE As Global.System.Data.DataColumn
        
        Private columnTAISHO_DATE As Global.System.Data.DataColumn
        
        Private columnNINTEI_KBN As Global.System.Data.DataColumn
        
        Private columnHOSOKUKYUHU As Global.System.Data.DataColumn
        
        Private columnFUTAN_KBN As Global.System.Data.DataColumn
        
        Private columnRIYOUSHAFUTANGAKU As Global.System.Data.DataColumn
        
        Private columnKAISHOTIME_WEEKDAY_START As Global.System.Data.DataColumn
        
        Private columnKAISHOTIME_WEEKDAY_END As Global.System.Data.DataColumn
        
        Private columnKAISHOTIME_SUT_START As Global.System.Data.DataColumn
        
        Private columnKAISHOTIME_SUT_END As Global.System.Data.DataColumn
        
        Private columnSTDTIME_WEEKDAY_START As Global.System.Data.DataColumn
        
        Private columnSTDTIME_WEEKDAY_END As Global.System.Data.DataColumn
        
        Private columnSTDTIME_SUT_START As Global.System.Data.DataColumn
        
        Private columnSTDTIME_SUT_END As Global.System.Data.DataColumn
        
        Private columnSHORTTIME_WEEKDAY_START As Global.System.Data.DataColumn
        
        Private columnSHORTTIME_WEEKDAY_END As Global.System.Data.DataColumn
        
        Private columnSHORTTIME_SUT_START As Global.System.Data.DataColumn
        
        Private columnSHORTTIME_SUT_END As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_1 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_2 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_3 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_4 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_5 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_6 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_7 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_8 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_9 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_10 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_11 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_12 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_13 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_14 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_15 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_16 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_17 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_18 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_19 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_20 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_21 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_22 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_23 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_24 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_25 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_26 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_27 As Global.System.Data.DataColumn
        
        Private columnK_SEIKYUCD_28 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_1 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_2 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_3 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_4 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_5 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_6 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_7 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_8 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_9 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_10 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_11 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_12 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_13 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_14 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_15 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_16 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_17 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_18 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_19 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_20 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_21 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_22 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_23 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_24 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_25 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_26 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_27 As Global.System.Data.DataColumn
        
        Private columnK_CODE_V_NAME_28 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_1 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_2 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_3 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_4 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_5 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_6 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_7 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_8 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_9 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_10 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_11 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_12 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_13 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_14 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_15 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_16 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_17 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_18 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_19 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_20 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_21 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_22 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_23 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_24 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_25 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_26 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_27 As Global.System.Data.DataColumn
        
        Private columnK_KINGAKU_28 As Global.System.Data.DataColumn
        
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
        
        Private columnJI_YOUBI_1 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_2 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_3 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_4 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_5 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_6 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_7 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_8 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_9 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_10 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_11 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_12 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_13 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_14 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_15 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_16 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_17 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_18 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_19 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_20 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_21 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_22 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_23 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_24 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_25 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_26 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_27 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_28 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_29 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_30 As Global.System.Data.DataColumn
        
        Private columnJI_YOUBI_31 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_1 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_2 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_3 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_4 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_5 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_6 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_7 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_8 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_9 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_10 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_11 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_12 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_13 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_14 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_15 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_16 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_17 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_18 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_19 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_20 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_21 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_22 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_23 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_24 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_25 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_26 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_27 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_28 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_29 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_30 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ST_TIME_31 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_1 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_2 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_3 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_4 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_5 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_6 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_7 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_8 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_9 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_10 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_11 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_12 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_13 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_14 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_15 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_16 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_17 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_18 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_19 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_20 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_21 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_22 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_23 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_24 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_25 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_26 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_27 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_28 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_29 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_30 As Global.System.Data.DataColumn
        
        Private columnJI_RIYOU_ED_TIME_31 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_1 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_2 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_3 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_4 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_5 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_6 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_7 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_8 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_9 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_10 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_11 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_12 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_13 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_14 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_15 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_16 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_17 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_18 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_19 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_20 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_21 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_22 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_23 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_24 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_25 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_26 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_27 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_28 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_29 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_30 As Global.System.Data.DataColumn
        
        Private columnJI_ASA_31 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_1 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_2 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_3 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_4 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_5 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_6 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_7 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_8 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_9 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_10 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_11 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_12 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_13 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_14 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_15 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_16 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_17 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_18 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_19 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_20 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_21 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_22 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_23 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_24 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_25 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_26 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_27 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_28 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_29 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_30 As Global.System.Data.DataColumn
        
        Private columnJI_YUU_31 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_1 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_2 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_3 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_4 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_5 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_6 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_7 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_8 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_9 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_10 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_11 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_12 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_13 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_14 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_15 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_16 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_17 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_18 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_19 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_20 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_21 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_22 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_23 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_24 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_25 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_26 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_27 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_28 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_29 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_30 As Global.System.Data.DataColumn
        
        Private columnJI_HOKA_31 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_1 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_2 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_3 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_4 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_5 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_6 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_7 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_8 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_9 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_10 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_11 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_12 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_13 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_14 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_15 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_16 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_17 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_18 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_19 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_20 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_21 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_22 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_23 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_24 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_25 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_26 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_27 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_28 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_29 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_30 As Global.System.Data.DataColumn
        
        Private columnJI_AZUKARI_31 As Global.System.Data.DataColumn
        
        Private columnKOUTEIKAKAKU_JIDOU As Global.System.Data.DataColumn
        
        Private columnKYUHUGAKU_JIDOU As Global.System.Data.DataColumn
        
        Private columnENCHOUGAKU_JIDOU As Global.System.Data.DataColumn
        
        Private columnITIJIGAKU_JIDOU As Global.System.Data.DataColumn
        
        Private columnJYOSEIGAKU_JIDOU As Global.System.Data.DataColumn
        
        Private columnSONOTAGAKU_JIDOU As Global.System.Data.DataColumn
        
        Private columnSEIKYUGOUKEIGAKU_JIDOU As Global.System.Data.DataColumn
        
        Private columnTOTAL_NO As Global.System.Data.DataColumn
        
        Private columnNOW_NO As Global.System.Data.DataColumn
        
        Private columnHAN_NO As Global.System.Data.DataColumn
        
        Private columnTOTAL_NUM_OF_REPORT As Global.System.Data.DataColumn
        
        Private columnNUM_OF_REPORT As Global.System.Data.DataColumn
        
        Private columnCITY_CD As Global.System.Data.DataColumn
        
        Private columnTOTAL_AZUKARITAN As Global.System.Data.DataColumn
        
        Private columnHOIKUHITSUYORYO As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SK001_DT"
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
        Public ReadOnly Property NINTEISHO_NOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNINTEISHO_NO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JIDOU_NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJIDOU_NAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JIDOU_HOGOSHANAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJIDOU_HOGOSHANAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JIDOU_SEINEN_DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJIDOU_SEINEN_DATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JIDOU_CLASS_KBNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJIDOU_CLASS_KBN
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
        Public ReadOnly Property NYUSHO_DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNYUSHO_DATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TAISHO_DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTAISHO_DATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NINTEI_KBNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNINTEI_KBN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HOSOKUKYUHUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHOSOKUKYUHU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FUTAN_KBNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFUTAN_KBN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RIYOUSHAFUTANGAKUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRIYOUSHAFUTANGAKU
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
        Public ReadOnly Property STDTIME_WEEKDAY_STARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTDTIME_WEEKDAY_START
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property STDTIME_WEEKDAY_ENDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTDTIME_WEEKDAY_END
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property STDTIME_SUT_STARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTDTIME_SUT_START
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property STDTIME_SUT_ENDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTDTIME_SUT_END
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SHORTTIME_WEEKDAY_STARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSHORTTIME_WEEKDAY_START
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SHORTTIME_WEEKDAY_ENDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSHORTTIME_WEEKDAY_END
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SHORTTIME_SUT_STARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSHORTTIME_SUT_START
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SHORTTIME_SUT_ENDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSHORTTIME_SUT_END
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_SEIKYUCD_28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_SEIKYUCD_28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_CODE_V_NAME_28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_CODE_V_NAME_28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property K_KINGAKU_28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_KINGAKU_28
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
        Public ReadOnly Property JI_YOUBI_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YOUBI_31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YOUBI_31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ST_TIME_31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ST_TIME_31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_RIYOU_ED_TIME_31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_RIYOU_ED_TIME_31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_ASA_31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_ASA_31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_YUU_31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_YUU_31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_HOKA_31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_HOKA_31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JI_AZUKARI_31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnJI_AZUKARI_31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property KOUTEIKAKAKU_JIDOUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKOUTEIKAKAKU_JIDOU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property KYUHUGAKU_JIDOUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKYUHUGAKU_JIDOU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ENCHOUGAKU_JIDOUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnENCHOUGAKU_JIDOU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ITIJIGAKU_JIDOUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnITIJIGAKU_JIDOU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JYOSEIGAKU_JIDOUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJYOSEIGAKU_JIDOU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SONOTAGAKU_JIDOUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSONOTAGAKU_JIDOU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SEIKYUGOUKEIGAKU_JIDOUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSEIKYUGOUKEIGAKU_JIDOU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TOTAL_NOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTAL_NO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NOW_NOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOW_NO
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
        Public ReadOnly Property TOTAL_NUM_OF_REPORTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTAL_NUM_OF_REPORT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NUM_OF_REPORTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_OF_REPORT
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
        Public ReadOnly Property TOTAL_AZUKARITANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTAL_AZUKARITAN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HOIKUHITSUYORYOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHOIKUHITSUYORYO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SK001_DTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SK001_DTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSK001_DTRow( _
                    ByVal SHIKYUTAISYO_DATE As String,  _
                    ByVal NINTEISHO_NO As String,  _
                    ByVal JIDOU_NAME As String,  _
                    ByVal JIDOU_HOGOSHANAME As String,  _
                    ByVal JIDOU_SEINEN_DATE As String,  _
                    ByVal JIDOU_CLASS_KBN As String,  _
                    ByVal SHISETSU_NO As String,  _
                    ByVal SHISETSU_ADDRESS As String,  _
                    ByVal SHISETSU_NAME As String,  _
                    ByVal CHIIKI_KBN As String,  _
                    ByVal KOURITSU_KBN As String,  _
                    ByVal NYUSHO_DATE As String,  _
                    ByVal TAISHO_DATE As String,  _
                    ByVal NINTEI_KBN As String,  _
                    ByVal HOSOKUKYUHU As String,  _
                    ByVal FUTAN_KBN As String,  _
                    ByVal RIYOUSHAFUTANGAKU As String,  _
                    ByVal KAISHOTIME_WEEKDAY_START As String,  _
                    ByVal KAISHOTIME_WEEKDAY_END As String,  _
                    ByVal KAISHOTIME_SUT_START As String,  _
                    ByVal KAISHOTIME_SUT_END As String,  _
                    ByVal STDTIME_WEEKDAY_START As String,  _
                    ByVal STDTIME_WEEKDAY_END As String,  _
                    ByVal STDTIME_SUT_START As String,  _
                    ByVal STDTIME_SUT_END As String,  _
                    ByVal SHORTTIME_WEEKDAY_START As String,  _
                    ByVal SHORTTIME_WEEKDAY_END As String,  _
                    ByVal SHORTTIME_SUT_START As String,  _
                    ByVal SHORTTIME_SUT_END As String,  _
                    ByVal K_SEIKYUCD_1 As String,  _
                    ByVal K_SEIKYUCD_2 As String,  _
                    ByVal K_SEIKYUCD_3 As String,  _
                    ByVal K_SEIKYUCD_4 As String,  _
                    ByVal K_SEIKYUCD_5 As String,  _
                    ByVal K_SEIKYUCD_6 As String,  _
                    ByVal K_SEIKYUCD_7 As String,  _
                    ByVal K_SEIKYUCD_8 As String,  _
                    ByVal K_SEIKYUCD_9 As String,  _
                    ByVal K_SEIKYUCD_10 As String,  _
                    ByVal K_SEIKYUCD_11 As String,  _
                    ByVal K_SEIKYUCD_12 As String,  _
                    ByVal K_SEIKYUCD_13 As String,  _
                    ByVal K_SEIKYUCD_14 As String,  _
                    ByVal K_SEIKYUCD_15 As String,  _
                    ByVal K_SEIKYUCD_16 As String,  _
                    ByVal K_SEIKYUCD_17 As String,  _
                    ByVal K_SEIKYUCD_18 As String,  _
                    ByVal K_SEIKYUCD_19 As String,  _
                    ByVal K_SEIKYUCD_20 As String,  _
                    ByVal K_SEIKYUCD_21 As String,  _
                    ByVal K_SEIKYUCD_22 As String,  _
                    ByVal K_SEIKYUCD_23 As String,  _
                    ByVal K_SEIKYUCD_24 As String,  _
                    ByVal K_SEIKYUCD_25 As String,  _
                    ByVal K_SEIKYUCD_26 As String,  _
                    ByVal K_SEIKYUCD_27 As String,  _
                    ByVal K_SEIKYUCD_28 As String,  _
                    ByVal K_CODE_V_NAME_1 As String,  _
                    ByVal K_CODE_V_NAME_2 As String,  _
                    ByVal K_CODE_V_NAME_3 As String,  _
                    ByVal K_CODE_V_NAME_4 As String,  _
                    ByVal K_CODE_V_NAME_5 As String,  _
                    ByVal K_CODE_V_NAME_6 As String,  _
                    ByVal K_CODE_V_NAME_7 As String,  _
                    ByVal K_CODE_V_NAME_8 As String,  _
                    ByVal K_CODE_V_NAME_9 As String,  _
                    ByVal K_CODE_V_NAME_10 As String,  _
                    ByVal K_CODE_V_NAME_11 As String,  _
                    ByVal K_CODE_V_NAME_12 As String,  _
                    ByVal K_CODE_V_NAME_13 As String,  _
                    ByVal K_CODE_V_NAME_14 As String,  _
                    ByVal K_CODE_V_NAME_15 As String,  _
                    ByVal K_CODE_V_NAME_16 As String,  _
                    ByVal K_CODE_V_NAME_17 As String,  _
                    ByVal K_CODE_V_NAME_18 As String,  _
                    ByVal K_CODE_V_NAME_19 As String,  _
                    ByVal K_CODE_V_NAME_20 As String,  _
                    ByVal K_CODE_V_NAME_21 As String,  _
                    ByVal K_CODE_V_NAME_22 As String,  _
                    ByVal K_CODE_V_NAME_23 As String,  _
                    ByVal K_CODE_V_NAME_24 As String,  _
                    ByVal K_CODE_V_NAME_25 As String,  _
                    ByVal K_CODE_V_NAME_26 As String,  _
                    ByVal K_CODE_V_NAME_27 As String,  _
                    ByVal K_CODE_V_NAME_28 As String,  _
                    ByVal K_KINGAKU_1 As String,  _
                    ByVal K_KINGAKU_2 As String,  _
                    ByVal K_KINGAKU_3 As String,  _
                    ByVal K_KINGAKU_4 As String,  _
                    ByVal K_KINGAKU_5 As String,  _
                    ByVal K_KINGAKU_6 As String,  _
                    ByVal K_KINGAKU_7 As String,  _
                    ByVal K_KINGAKU_8 As String,  _
                    ByVal K_KINGAKU_9 As String,  _
                    ByVal K_KINGAKU_10 As String,  _
                    ByVal K_KINGAKU_11 As String,  _
                    ByVal K_KINGAKU_12 As String,  _
                    ByVal K_KINGAKU_13 As String,  _
                    ByVal K_KINGAKU_14 As String,  _
                    ByVal K_KINGAKU_15 As String,  _
                    ByVal K_KINGAKU_16 As String,  _
                    ByVal K_KINGAKU_17 As String,  _
                    ByVal K_KINGAKU_18 As String,  _
                    ByVal K_KINGAKU_19 As String,  _
                    ByVal K_KINGAKU_20 As String,  _
                    ByVal K_KINGAKU_21 As String,  _
                    ByVal K_KINGAKU_22 As String,  _
                    ByVal K_KINGAKU_23 As String,  _
                    ByVal K_KINGAKU_24 As String,  _
                    ByVal K_KINGAKU_25 As String,  _
                    ByVal K_KINGAKU_26 As String,  _
                    ByVal K_KINGAKU_27 As String,  _
                    ByVal K_KINGAKU_28 As String,  _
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
                    ByVal JI_YOUBI_1 As String,  _
                    ByVal JI_YOUBI_2 As String,  _
                    ByVal JI_YOUBI_3 As String,  _
                    ByVal JI_YOUBI_4 As String,  _
                    ByVal JI_YOUBI_5 As String,  _
                    ByVal JI_YOUBI_6 As String,  _
                    ByVal JI_YOUBI_7 As String,  _
                    ByVal JI_YOUBI_8 As String,  _
                    ByVal JI_YOUBI_9 As String,  _
                    ByVal JI_YOUBI_10 As String,  _
                    ByVal JI_YOUBI_11 As String,  _
                    ByVal JI_YOUBI_12 As String,  _
                    ByVal JI_YOUBI_13 As String,  _
                    ByVal JI_YOUBI_14 As String,  _
                    ByVal JI_YOUBI_15 As String,  _
                    ByVal JI_YOUBI_16 As String,  _
                    ByVal JI_YOUBI_17 As String,  _
                    ByVal JI_YOUBI_18 As String,  _
                    ByVal JI_YOUBI_19 As String,  _
                    ByVal JI_YOUBI_20 As String,  _
                    ByVal JI_YOUBI_21 As String,  _
                    ByVal JI_YOUBI_22 As String,  _
                    ByVal JI_YOUBI_23 As String,  _
                    ByVal JI_YOUBI_24 As String,  _
                    ByVal JI_YOUBI_25 As String,  _
                    ByVal JI_YOUBI_26 As String,  _
                    ByVal JI_YOUBI_27 As String,  _
                    ByVal JI_YOUBI_28 As String,  _
                    ByVal JI_YOUBI_29 As String,  _
                    ByVal JI_YOUBI_30 As String,  _
                    ByVal JI_YOUBI_31 As String,  _
                    ByVal JI_RIYOU_ST_TIME_1 As String,  _
                    ByVal JI_RIYOU_ST_TIME_2 As String,  _
                    ByVal JI_RIYOU_ST_TIME_3 As String,  _
                    ByVal JI_RIYOU_ST_TIME_4 As String,  _
                    ByVal JI_RIYOU_ST_TIME_5 As String,  _
                    ByVal JI_RIYOU_ST_TIME_6 As String,  _
                    ByVal JI_RIYOU_ST_TIME_7 As String,  _
                    ByVal JI_RIYOU_ST_TIME_8 As String,  _
                    ByVal JI_RIYOU_ST_TIME_9 As String,  _
                    ByVal JI_RIYOU_ST_TIME_10 As String,  _
                    ByVal JI_RIYOU_ST_TIME_11 As String,  _
                    ByVal JI_RIYOU_ST_TIME_12 As String,  _
                    ByVal JI_RIYOU_ST_TIME_13 As String,  _
                    ByVal JI_RIYOU_ST_TIME_14 As String,  _
                    ByVal JI_RIYOU_ST_TIME_15 As String,  _
                    ByVal JI_RIYOU_ST_TIME_16 As String,  _
                    ByVal JI_RIYOU_ST_TIME_17 As String,  _
                    ByVal JI_RIYOU_ST_TIME_18 As String,  _
                    ByVal JI_RIYOU_ST_TIME_19 As String,  _
                    ByVal JI_RIYOU_ST_TIME_20 As String,  _
                    ByVal JI_RIYOU_ST_TIME_21 As String,  _
                    ByVal JI_RIYOU_ST_TIME_22 As String,  _
                    ByVal JI_RIYOU_ST_TIME_23 As String,  _
                    ByVal JI_RIYOU_ST_TIME_24 As String,  _
                    ByVal JI_RIYOU_ST_TIME_25 As String,  _
                    ByVal JI_RIYOU_ST_TIME_26 As String,  _
                    ByVal JI_RIYOU_ST_TIME_27 As String,  _
                    ByVal JI_RIYOU_ST_TIME_28 As String,  _
                    ByVal JI_RIYOU_ST_TIME_29 As String,  _
                    ByVal JI_RIYOU_ST_TIME_30 As String,  _
                    ByVal JI_RIYOU_ST_TIME_31 As String,  _
                    ByVal JI_RIYOU_ED_TIME_1 As String,  _
                    ByVal JI_RIYOU_ED_TIME_2 As String,  _
                    ByVal JI_RIYOU_ED_TIME_3 As String,  _
                    ByVal JI_RIYOU_ED_TIME_4 As String,  _
                    ByVal JI_RIYOU_ED_TIME_5 As String,  _
                    ByVal JI_RIYOU_ED_TIME_6 As String,  _
                    ByVal JI_RIYOU_ED_TIME_7 As String,  _
                    ByVal JI_RIYOU_ED_TIME_8 As String,  _
                    ByVal JI_RIYOU_ED_TIME_9 As String,  _
                    ByVal JI_RIYOU_ED_TIME_10 As String,  _
                    ByVal JI_RIYOU_ED_TIME_11 As String,  _
                    ByVal JI_RIYOU_ED_TIME_12 As String,  _
                    ByVal JI_RIYOU_ED_TIME_13 As String,  _
                    ByVal JI_RIYOU_ED_TIME_14 As String,  _
                    ByVal JI_RIYOU_ED_TIME_15 As String,  _
                    ByVal JI_RIYOU_ED_TIME_16 As String,  _
                    ByVal JI_RIYOU_ED_TIME_17 As String,  _
                    ByVal JI_RIYOU_ED_TIME_18 As String,  _
                    ByVal JI_RIYOU_ED_TIME_19 As String,  _
                    ByVal JI_RIYOU_ED_TIME_20 As String,  _
                    ByVal JI_RIYOU_ED_TIME_21 As String,  _
                    ByVal JI_RIYOU_ED_TIME_22 As String,  _
                    ByVal JI_RIYOU_ED_TIME_23 As String,  _
                    ByVal JI_RIYOU_ED_TIME_24 As String,  _
                    ByVal JI_RIYOU_ED_TIME_25 As String,  _
                    ByVal JI_RIYOU_ED_TIME_26 As String,  _
                    ByVal JI_RIYOU_ED_TIME_27 As String,  _
                    ByVal JI_RIYOU_ED_TIME_28 As String,  _
                    ByVal JI_RIYOU_ED_TIME_29 As String,  _
                    ByVal JI_RIYOU_ED_TIME_30 As String,  _
                    ByVal JI_RIYOU_ED_TIME_31 As String,  _
                    ByVal JI_ASA_1 As String,  _
                    ByVal JI_ASA_2 As String,  _
                    ByVal JI_ASA_3 As String,  _
                    ByVal JI_ASA_4 As String,  _
                    ByVal JI_ASA_5 As String,  _
                    ByVal JI_ASA_6 As String,  _
                    ByVal JI_ASA_7 As String,  _
                    ByVal JI_ASA_8 As String,  _
                    ByVal JI_ASA_9 As String,  _
                    ByVal JI_ASA_10 As String,  _
                    ByVal JI_ASA_11 As String,  _
                    ByVal JI_ASA_12 As String,  _
                    ByVal JI_ASA_13 As String,  _
                    ByVal JI_ASA_14 As String,  _
                    ByVal JI_ASA_15 As String,  _
                    ByVal JI_ASA_16 As String,  _
                    ByVal JI_ASA_17 As String,  _
                    ByVal JI_ASA_18 As String,  _
                    ByVal JI_ASA_19 As String,  _
                    ByVal JI_ASA_20 As String,  _
                    ByVal JI_ASA_21 As String,  _
                    ByVal JI_ASA_22 As String,  _
                    ByVal JI_ASA_23 As String,  _
                    ByVal JI_ASA_24 As String,  _
                    ByVal JI_ASA_25 As String,  _
                    ByVal JI_ASA_26 As String,  _
                    ByVal JI_ASA_27 As String,  _
                    ByVal JI_ASA_28 As String,  _
                    ByVal JI_ASA_29 As String,  _
                    ByVal JI_ASA_30 As String,  _
                    ByVal JI_ASA_31 As String,  _
                    ByVal JI_YUU_1 As String,  _
                    ByVal JI_YUU_2 As String,  _
                    ByVal JI_YUU_3 As String,  _
                    ByVal JI_YUU_4 As String,  _
                    ByVal JI_YUU_5 As String,  _
                    ByVal JI_YUU_6 As String,  _
                    ByVal JI_YUU_7 As String,  _
                    ByVal JI_YUU_8 As String,  _
                    ByVal JI_YUU_9 As String,  _
                    ByVal JI_YUU_10 As String,  _
                    ByVal JI_YUU_11 As String,  _
                    ByVal JI_YUU_12 As String,  _
                    ByVal JI_YUU_13 As String,  _
                    ByVal JI_YUU_14 As String,  _
                    ByVal JI_YUU_15 As String,  _
                    ByVal JI_YUU_16 As String,  _
                    ByVal JI_YUU_17 As String,  _
                    ByVal JI_YUU_18 As String,  _
                    ByVal JI_YUU_19 As String,  _
                    ByVal JI_YUU_20 As String,  _
                    ByVal JI_YUU_21 As String,  _
                    ByVal JI_YUU_22 As String,  _
                    ByVal JI_YUU_23 As String,  _
                    ByVal JI_YUU_24 As String,  _
                    ByVal JI_YUU_25 As String,  _
                    ByVal JI_YUU_26 As String,  _
                    ByVal JI_YUU_27 As String,  _
                    ByVal JI_YUU_28 As String,  _
                    ByVal JI_YUU_29 As String,  _
                    ByVal JI_YUU_30 As String,  _
                    ByVal JI_YUU_31 As String,  _
                    ByVal JI_HOKA_1 As String,  _
                    ByVal JI_HOKA_2 As String,  _
                    ByVal JI_HOKA_3 As String,  _
                    ByVal JI_HOKA_4 As String,  _
                    ByVal JI_HOKA_5 As String,  _
                    ByVal JI_HOKA_6 As String,  _
                    ByVal JI_HOKA_7 As String,  _
                    ByVal JI_HOKA_8 As String,  _
                    ByVal JI_HOKA_9 As String,  _
                    ByVal JI_HOKA_10 As String,  _
                    ByVal JI_HOKA_11 As String,  _
                    ByVal JI_HOKA_12 As String,  _
                    ByVal JI_HOKA_13 As String,  _
                    ByVal JI_HOKA_14 As String,  _
                    ByVal JI_HOKA_15 As String,  _
                    ByVal JI_HOKA_16 As String,  _
                    ByVal JI_HOKA_17 As String,  _
                    ByVal JI_HOKA_18 As String,  _
                    ByVal JI_HOKA_19 As String,  _
                    ByVal JI_HOKA_20 As String,  _
                    ByVal JI_HOKA_21 As String,  _
                    ByVal JI_HOKA_22 As String,  _
                    ByVal JI_HOKA_23 As String,  _
                    ByVal JI_HOKA_24 As String,  _
                    ByVal JI_HOKA_25 As String,  _
                    ByVal JI_HOKA_26 As String,  _
                    ByVal JI_HOKA_27 As String,  _
                    ByVal JI_HOKA_28 As String,  _
                    ByVal JI_HOKA_29 As String,  _
                    ByVal JI_HOKA_30 As String,  _
                    ByVal JI_HOKA_31 As String,  _
                    ByVal JI_AZUKARI_1 As String,  _
                    ByVal JI_AZUKARI_2 As String,  _
                    ByVal JI_AZUKARI_3 As String,  _
                    ByVal JI_AZUKARI_4 As String,  _
                    ByVal JI_AZUKARI_5 As String,  _
                    ByVal JI_AZUKARI_6 As String,  _
                    ByVal JI_AZUKARI_7 As String,  _
                    ByVal JI_AZUKARI_8 As String,  _
                    ByVal JI_AZUKARI_9 As String,  _
                    ByVal JI_AZUKARI_10 As String,  _
                    ByVal JI_AZUKARI_11 As String,  _
                    ByVal JI_AZUKARI_12 As String,  _
                    ByVal JI_AZUKARI_13 As String,  _
                    ByVal JI_AZUKARI_14 As String,  _
                    ByVal JI_AZUKARI_15 As String,  _
                    ByVal JI_AZUKARI_16 As String,  _
                    ByVal JI_AZUKARI_17 As String,  _
                    ByVal JI_AZUKARI_18 As String,  _
                    ByVal JI_AZUKARI_19 As String,  _
                    ByVal JI_AZUKARI_20 As String,  _
                    ByVal JI_AZUKARI_21 As String,  _
                    ByVal JI_AZUKARI_22 As String,  _
                    ByVal JI_AZUKARI_23 As String,  _
                    ByVal JI_AZUKARI_24 As String,  _
                    ByVal JI_AZUKARI_25 As String,  _
                    ByVal JI_AZUKARI_26 As String,  _
                    ByVal JI_AZUKARI_27 As String,  _
                    ByVal JI_AZUKARI_28 As String,  _
                    ByVal JI_AZUKARI_29 As String,  _
                    ByVal JI_AZUKARI_30 As String,  _
                    ByVal JI_AZUKARI_31 As String,  _
                    ByVal KOUTEIKAKAKU_JIDOU As String,  _
                    ByVal KYUHUGAKU_JIDOU As String,  _
                    ByVal ENCHOUGAKU_JIDOU As String,  _
                    ByVal ITIJIGAKU_JIDOU As String,  _
                    ByVal JYOSEIGAKU_JIDOU As String,  _
                    ByVal SONOTAGAKU_JIDOU As String,  _
                    ByVal SEIKYUGOUKEIGAKU_JIDOU As String,  _
                    ByVal TOTAL_NO As String,  _
                    ByVal NOW_NO As String,  _
                    ByVal HAN_NO As String,  _
                    ByVal TOTAL_NUM_OF_REPORT As String,  _
                    ByVal NUM_OF_REPORT As String,  _
                    ByVal CITY_CD As String,  _
                    ByVal TOTAL_AZUKARITAN As String,  _
                    ByVal HOIKUHITSUYORYO As String) As SK001_DTRow
            Dim rowSK001_DTRow As SK001_DTRow = CType(Me.NewRow,SK001_DTRow)
            Dim columnValuesArray() As Object = New Object() {SHIKYUTAISYO_DATE, NINTEISHO_NO, JIDOU_NAME, JIDOU_HOGOSHANAME, JIDOU_SEINEN_DATE, JIDOU_CLASS_KBN, SHISETSU_NO, SHISETSU_ADDRESS, SHISETSU_NAME, CHIIKI_KBN, KOURITSU_KBN, NYUSHO_DATE, TAISHO_DATE, NINTEI_KBN, HOSOKUKYUHU, FUTAN_KBN, RIYOUSHAFUTANGAKU, KAISHOTIME_WEEKDAY_START, KAISHOTIME_WEEKDAY_END, KAISHOTIME_SUT_START, KAISHOTIME_SUT_END, STDTIME_WEEKDAY_START, STDTIME_WEEKDAY_END, STDTIME_SUT_START, STDTIME_SUT_END, SHORTTIME_WEEKDAY_START, SHORTTIME_WEEKDAY_END, SHORTTIME_SUT_START, SHORTTIME_SUT_END, K_SEIKYUCD_1, K_SEIKYUCD_2, K_SEIKYUCD_3, K_SEIKYUCD_4, K_SEIKYUCD_5, K_SEIKYUCD_6, K_SEIKYUCD_7, K_SEIKYUCD_8, K_SEIKYUCD_9, K_SEIKYUCD_10, K_SEIKYUCD_11, K_SEIKYUCD_12, K_SEIKYUCD_13, K_SEIKYUCD_14, K_SEIKYUCD_15, K_SEIKYUCD_16, K_SEIKYUCD_17, K_SEIKYUCD_18, K_SEIKYUCD_19, K_SEIKYUCD_20, K_SEIKYUCD_21, K_SEIKYUCD_22, K_SEIKYUCD_23, K_SEIKYUCD_24, K_SEIKYUCD_25, K_SEIKYUCD_26, K_SEIKYUCD_27, K_SEIKYUCD_28, K_CODE_V_NAME_1, K_CODE_V_NAME_2, K_CODE_V_NAME_3, K_CODE_V_NAME_4, K_CODE_V_NAME_5, K_CODE_V_NAME_6, K_CODE_V_NAME_7, K_CODE_V_NAME_8, K_CODE_V_NAME_9, K_CODE_V_NAME_10, K_CODE_V_NAME_11, K_CODE_V_NAME_12, K_CODE_V_NAME_13, K_CODE_V_NAME_14, K_CODE_V_NAME_15, K_CODE_V_NAME_16, K_CODE_V_NAME_17, K_CODE_V_NAME_18, K_CODE_V_NAME_19, K_CODE_V_NAME_20, K_CODE_V_NAME_21, K_CODE_V_NAME_22, K_CODE_V_NAME_23, K_CODE_V_NAME_24, K_CODE_V_NAME_25, K_CODE_V_NAME_26, K_CODE_V_NAME_27, K_CODE_V_NAME_28, K_KINGAKU_1, K_KINGAKU_2, K_KINGAKU_3, K_KINGAKU_4, K_KINGAKU_5, K_KINGAKU_6, K_KINGAKU_7, K_KINGAKU_8, K_KINGAKU_9, K_KINGAKU_10, K_KINGAKU_11, K_KINGAKU_12, K_KINGAKU_13, K_KINGAKU_14, K_KINGAKU_15, K_KINGAKU_16, K_KINGAKU_17, K_KINGAKU_18, K_KINGAKU_19, K_KINGAKU_20, K_KINGAKU_21, K_KINGAKU_22, K_KINGAKU_23, K_KINGAKU_24, K_KINGAKU_25, K_KINGAKU_26, K_KINGAKU_27, K_KINGAKU_28, J_SEIKYUCD_1, J_SEIKYUCD_2, J_SEIKYUCD_3, J_SEIKYUCD_4, J_SEIKYUCD_5, J_SEIKYUCD_6, J_SEIKYUCD_7, J_SEIKYUCD_8, J_SEIKYUCD_9, J_SEIKYUCD_10, J_SEIKYUCD_11, J_SEIKYUCD_12, J_CODE_V_NAME_1, J_CODE_V_NAME_2, J_CODE_V_NAME_3, J_CODE_V_NAME_4, J_CODE_V_NAME_5, J_CODE_V_NAME_6, J_CODE_V_NAME_7, J_CODE_V_NAME_8, J_CODE_V_NAME_9, J_CODE_V_NAME_10, J_CODE_V_NAME_11, J_CODE_V_NAME_12, J_KINGAKU_1, J_KINGAKU_2, J_KINGAKU_3, J_KINGAKU_4, J_KINGAKU_5, J_KINGAKU_6, J_KINGAKU_7, J_KINGAKU_8, J_KINGAKU_9, J_KINGAKU_10, J_KINGAKU_11, J_KINGAKU_12, JI_YOUBI_1, JI_YOUBI_2, JI_YOUBI_3, JI_YOUBI_4, JI_YOUBI_5, JI_YOUBI_6, JI_YOUBI_7, JI_YOUBI_8, JI_YOUBI_9, JI_YOUBI_10, JI_YOUBI_11, JI_YOUBI_12, JI_YOUBI_13, JI_YOUBI_14, JI_YOUBI_15, JI_YOUBI_16, JI_YOUBI_17, JI_YOUBI_18, JI_YOUBI_19, JI_YOUBI_20, JI_YOUBI_21, JI_YOUBI_22, JI_YOUBI_23, JI_YOUBI_24, JI_YOUBI_25, JI_YOUBI_26, JI_YOUBI_27, JI_YOUBI_28, JI_YOUBI_29, JI_YOUBI_30, JI_YOUBI_31, JI_RIYOU_ST_TIME_1, JI_RIYOU_ST_TIME_2, JI_RIYOU_ST_TIME_3, JI_RIYOU_ST_TIME_4, JI_RIYOU_ST_TIME_5, JI_RIYOU_ST_TIME_6, JI_RIYOU_ST_TIME_7, JI_RIYOU_ST_TIME_8, JI_RIYOU_ST_TIME_9, JI_RIYOU_ST_TIME_10, JI_RIYOU_ST_TIME_11, JI_RIYOU_ST_TIME_12, JI_RIYOU_ST_TIME_13, JI_RIYOU_ST_TIME_14, JI_RIYOU_ST_TIME_15, JI_RIYOU_ST_TIME_16, JI_RIYOU_ST_TIME_17, JI_RIYOU_ST_TIME_18, JI_RIYOU_ST_TIME_19, JI_RIYOU_ST_TIME_20, JI_RIYOU_ST_TIME_21, JI_RIYOU_ST_TIME_22, JI_RIYOU_ST_TIME_23, JI_RIYOU_ST_TIME_24, JI_RIYOU_ST_TIME_25, JI_RIYOU_ST_TIME_26, JI_RIYOU_ST_TIME_27, JI_RIYOU_ST_TIME_28, JI_RIYOU_ST_TIME_29, JI_RIYOU_ST_TIME_30, JI_RIYOU_ST_TIME_31, JI_RIYOU_ED_TIME_1, JI_RIYOU_ED_TIME_2, JI_RIYOU_ED_TIME_3, JI_RIYOU_ED_TIME_4, JI_RIYOU_ED_TIME_5, JI_RIYOU_ED_TIME_6, JI_RIYOU_ED_TIME_7, JI_RIYOU_ED_TIME_8, JI_RIYOU_ED_TIME_9, JI_RIYOU_ED_TIME_10, JI_RIYOU_ED_TIME_11, JI_RIYOU_ED_TIME_12, JI_RIYOU_ED_TIME_13, JI_RIYOU_ED_TIME_14, JI_RIYOU_ED_TIME_15, JI_RIYOU_ED_TIME_16, JI_RIYOU_ED_TIME_17, JI_RIYOU_ED_TIME_18, JI_RIYOU_ED_TIME_19, JI_RIYOU_ED_TIME_20, JI_RIYOU_ED_TIME_21, JI_RIYOU_ED_TIME_22, JI_RIYOU_ED_TIME_23, JI_RIYOU_ED_TIME_24, JI_RIYOU_ED_TIME_25, JI_RIYOU_ED_TIME_26, JI_RIYOU_ED_TIME_27, JI_RIYOU_ED_TIME_28, JI_RIYOU_ED_TIME_29, JI_RIYOU_ED_TIME_30, JI_RIYOU_ED_TIME_31, JI_ASA_1, JI_ASA_2, JI_ASA_3, JI_ASA_4, JI_ASA_5, JI_ASA_6, JI_ASA_7, JI_ASA_8, JI_ASA_9, JI_ASA_10, JI_ASA_11, JI_ASA_12, JI_ASA_13, JI_ASA_14, JI_ASA_15, JI_ASA_16, JI_ASA_17, JI_ASA_18, JI_ASA_19, JI_ASA_20, JI_ASA_21, JI_ASA_22, JI_ASA_23, JI_ASA_24, JI_ASA_25, JI_ASA_26, JI_ASA_27, JI_ASA_28, JI_ASA_29, JI_ASA_30, JI_ASA_31, JI_YUU_1, JI_YUU_2, JI_YUU_3, JI_YUU_4, JI_YUU_5, JI_YUU_6, JI_YUU_7, JI_YUU_8, JI_YUU_9, JI_YUU_10, JI_YUU_11, JI_YUU_12, JI_YUU_13, JI_YUU_14, JI_YUU_15, JI_YUU_16, JI_YUU_17, JI_YUU_18, JI_YUU_19, JI_YUU_20, JI_YUU_21, JI_YUU_22, JI_YUU_23, JI_YUU_24, JI_YUU_25, JI_YUU_26, JI_YUU_27, JI_YUU_28, JI_YUU_29, JI_YUU_30, JI_YUU_31, JI_HOKA_1, JI_HOKA_2, JI_HOKA_3, JI_HOKA_4, JI_HOKA_5, JI_HOKA_6, JI_HOKA_7, JI_HOKA_8, JI_HOKA_9, JI_HOKA_10, JI_HOKA_11, JI_HOKA_12, JI_HOKA_13, JI_HOKA_14, JI_HOKA_15, JI_HOKA_16, JI_HOKA_17, JI_HOKA_18, JI_HOKA_19, JI_HOKA_20, JI_HOKA_21, JI_HOKA_22, JI_HOKA_23, JI_HOKA_24, JI_HOKA_25, JI_HOKA_26, JI_HOKA_27, JI_HOKA_28, JI_HOKA_29, JI_HOKA_30, JI_HOKA_31, JI_AZUKARI_1, JI_AZUKARI_2, JI_AZUKARI_3, JI_AZUKARI_4, JI_AZUKARI_5, JI_AZUKARI_6, JI_AZUKARI_7, JI_AZUKARI_8, JI_AZUKARI_9, JI_AZUKARI_10, JI_AZUKARI_11, JI_AZUKARI_12, JI_AZUKARI_13, JI_AZUKARI_14, JI_AZUKARI_15, JI_AZUKARI_16, JI_AZUKARI_17, JI_AZUKARI_18, JI_AZUKARI_19, JI_AZUKARI_20, JI_AZUKARI_21, JI_AZUKARI_22, JI_AZUKARI_23, JI_AZUKARI_24, JI_AZUKARI_25, JI_AZUKARI_26, JI_AZUKARI_27, JI_AZUKARI_28, JI_AZUKARI_29, JI_AZUKARI_30, JI_AZUKARI_31, KOUTEIKAKAKU_JIDOU, KYUHUGAKU_JIDOU, ENCHOUGAKU_JIDOU, ITIJIGAKU_JIDOU, JYOSEIGAKU_JIDOU, SONOTAGAKU_JIDOU, SEIKYUGOUKEIGAKU_JIDOU, TOTAL_NO, NOW_NO, HAN_NO, TOTAL_NUM_OF_REPORT, NUM_OF_REPORT, CITY_CD, TOTAL_AZUKARITAN, HOIKUHITSUYORYO}
            rowSK001_DTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSK001_DTRow)
            Return rowSK001_DTRow
        End Function
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class SK001_DTRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSK001_DT = CType(Me.Table,SK001_DTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SHIKYUTAISYO_DATE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.SHIKYUTAISYO_DATEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'SHIKYUTAISYO_DATE' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.SHIKYUTAISYO_DATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NINTEISHO_NO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.NINTEISHO_NOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'NINTEISHO_NO' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.NINTEISHO_NOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JIDOU_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JIDOU_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JIDOU_NAME' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JIDOU_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JIDOU_HOGOSHANAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JIDOU_HOGOSHANAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JIDOU_HOGOSHANAME' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JIDOU_HOGOSHANAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JIDOU_SEINEN_DATE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JIDOU_SEINEN_DATEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JIDOU_SEINEN_DATE' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JIDOU_SEINEN_DATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JIDOU_CLASS_KBN() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.JIDOU_CLASS_KBNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'JIDOU_CLASS_KBN' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.JIDOU_CLASS_KBNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SHISETSU_NO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.SHISETSU_NOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'SHISETSU_NO' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.SHISETSU_NOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SHISETSU_ADDRESS() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.SHISETSU_ADDRESSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'SHISETSU_ADDRESS' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.SHISETSU_ADDRESSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SHISETSU_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.SHISETSU_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'SHISETSU_NAME' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.SHISETSU_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CHIIKI_KBN() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.CHIIKI_KBNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'CHIIKI_KBN' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.CHIIKI_KBNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property KOURITSU_KBN() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.KOURITSU_KBNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'KOURITSU_KBN' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.KOURITSU_KBNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NYUSHO_DATE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.NYUSHO_DATEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'NYUSHO_DATE' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.NYUSHO_DATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TAISHO_DATE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.TAISHO_DATEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'TAISHO_DATE' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.TAISHO_DATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NINTEI_KBN() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.NINTEI_KBNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'NINTEI_KBN' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.NINTEI_KBNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HOSOKUKYUHU() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.HOSOKUKYUHUColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'HOSOKUKYUHU' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.HOSOKUKYUHUColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FUTAN_KBN() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.FUTAN_KBNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'FUTAN_KBN' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.FUTAN_KBNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RIYOUSHAFUTANGAKU() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.RIYOUSHAFUTANGAKUColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'RIYOUSHAFUTANGAKU' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.RIYOUSHAFUTANGAKUColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property KAISHOTIME_WEEKDAY_START() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.KAISHOTIME_WEEKDAY_STARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'KAISHOTIME_WEEKDAY_START' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.KAISHOTIME_WEEKDAY_STARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property KAISHOTIME_WEEKDAY_END() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.KAISHOTIME_WEEKDAY_ENDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'KAISHOTIME_WEEKDAY_END' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.KAISHOTIME_WEEKDAY_ENDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property KAISHOTIME_SUT_START() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.KAISHOTIME_SUT_STARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'KAISHOTIME_SUT_START' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.KAISHOTIME_SUT_STARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property KAISHOTIME_SUT_END() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.KAISHOTIME_SUT_ENDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'KAISHOTIME_SUT_END' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.KAISHOTIME_SUT_ENDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property STDTIME_WEEKDAY_START() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.STDTIME_WEEKDAY_STARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'STDTIME_WEEKDAY_START' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.STDTIME_WEEKDAY_STARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property STDTIME_WEEKDAY_END() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.STDTIME_WEEKDAY_ENDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'STDTIME_WEEKDAY_END' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.STDTIME_WEEKDAY_ENDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property STDTIME_SUT_START() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.STDTIME_SUT_STARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'STDTIME_SUT_START' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.STDTIME_SUT_STARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property STDTIME_SUT_END() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.STDTIME_SUT_ENDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'STDTIME_SUT_END' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.STDTIME_SUT_ENDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CITY_CD() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.CITY_CDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'CITY_CD' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.CITY_CDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TOTAL_AZUKARITAN() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.TOTAL_AZUKARITANColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'TOTAL_AZUKARITAN' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.TOTAL_AZUKARITANColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HOIKUHITSUYORYO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSK001_DT.HOIKUHITSUYORYOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'SK001_DT' にある列 'HOIKUHITSUYORYO' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableSK001_DT.HOIKUHITSUYORYOColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
