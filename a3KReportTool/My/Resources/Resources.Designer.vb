Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  Класс ресурса со строгой типизацией для поиска локализованных строк и т.д.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Возвращает кэшированный экземпляр ResourceManager, использованный этим классом.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("a3KReportTool.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Перезаписывает свойство CurrentUICulture текущего потока для всех
        '''  обращений к ресурсу с помощью этого класса ресурса со строгой типизацией.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property calendar1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calendar1", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property column_add() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("column_add", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property column_delete() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("column_delete", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property glavaRT() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("glavaRT", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property iconError() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iconError", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property iconErrorBig() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iconErrorBig", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RT_CINP_ERR0001() As String
            Get
                Return ResourceManager.GetString("RT_CINP_ERR0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CINP_TXT0001() As String
            Get
                Return ResourceManager.GetString("RT_CINP_TXT0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CINP_TXT0002() As String
            Get
                Return ResourceManager.GetString("RT_CINP_TXT0002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CINP_TXT0003() As String
            Get
                Return ResourceManager.GetString("RT_CINP_TXT0003", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CINP_TXT0004() As String
            Get
                Return ResourceManager.GetString("RT_CINP_TXT0004", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CINP_TXT0005() As String
            Get
                Return ResourceManager.GetString("RT_CINP_TXT0005", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_BTN_ABORT() As String
            Get
                Return ResourceManager.GetString("RT_COMM_BTN_ABORT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_BTN_CANCEL() As String
            Get
                Return ResourceManager.GetString("RT_COMM_BTN_CANCEL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_BTN_IGNORE() As String
            Get
                Return ResourceManager.GetString("RT_COMM_BTN_IGNORE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_BTN_NO() As String
            Get
                Return ResourceManager.GetString("RT_COMM_BTN_NO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_BTN_OK() As String
            Get
                Return ResourceManager.GetString("RT_COMM_BTN_OK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_BTN_RETRY() As String
            Get
                Return ResourceManager.GetString("RT_COMM_BTN_RETRY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_BTN_YES() As String
            Get
                Return ResourceManager.GetString("RT_COMM_BTN_YES", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_COPYRIGHT() As String
            Get
                Return ResourceManager.GetString("RT_COMM_COPYRIGHT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_LANGS() As String
            Get
                Return ResourceManager.GetString("RT_COMM_LANGS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_PRODUCT() As String
            Get
                Return ResourceManager.GetString("RT_COMM_PRODUCT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_TXT0001() As String
            Get
                Return ResourceManager.GetString("RT_COMM_TXT0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_TXT0002() As String
            Get
                Return ResourceManager.GetString("RT_COMM_TXT0002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_TXT0003() As String
            Get
                Return ResourceManager.GetString("RT_COMM_TXT0003", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_TXT0004() As String
            Get
                Return ResourceManager.GetString("RT_COMM_TXT0004", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_TXT0005() As String
            Get
                Return ResourceManager.GetString("RT_COMM_TXT0005", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_TXT0006() As String
            Get
                Return ResourceManager.GetString("RT_COMM_TXT0006", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_TXT0007() As String
            Get
                Return ResourceManager.GetString("RT_COMM_TXT0007", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_TXT0008() As String
            Get
                Return ResourceManager.GetString("RT_COMM_TXT0008", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_TXT0009() As String
            Get
                Return ResourceManager.GetString("RT_COMM_TXT0009", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_COMM_VERSION() As String
            Get
                Return ResourceManager.GetString("RT_COMM_VERSION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CREP_ERR0001() As String
            Get
                Return ResourceManager.GetString("RT_CREP_ERR0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CREP_TXT0001() As String
            Get
                Return ResourceManager.GetString("RT_CREP_TXT0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CREP_TXT0002() As String
            Get
                Return ResourceManager.GetString("RT_CREP_TXT0002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CREP_TXT0003() As String
            Get
                Return ResourceManager.GetString("RT_CREP_TXT0003", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CREP_TXT0004() As String
            Get
                Return ResourceManager.GetString("RT_CREP_TXT0004", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CREP_TXT0005() As String
            Get
                Return ResourceManager.GetString("RT_CREP_TXT0005", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CREP_TXT0006() As String
            Get
                Return ResourceManager.GetString("RT_CREP_TXT0006", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CREP_TXT0007() As String
            Get
                Return ResourceManager.GetString("RT_CREP_TXT0007", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CREP_TXT0008() As String
            Get
                Return ResourceManager.GetString("RT_CREP_TXT0008", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CREP_TXT0009() As String
            Get
                Return ResourceManager.GetString("RT_CREP_TXT0009", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CREP_TXT0010() As String
            Get
                Return ResourceManager.GetString("RT_CREP_TXT0010", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CREP_TXT0011() As String
            Get
                Return ResourceManager.GetString("RT_CREP_TXT0011", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CREP_TXT0012() As String
            Get
                Return ResourceManager.GetString("RT_CREP_TXT0012", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CREP_TXT0013() As String
            Get
                Return ResourceManager.GetString("RT_CREP_TXT0013", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CREP_TXT0014() As String
            Get
                Return ResourceManager.GetString("RT_CREP_TXT0014", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_CTAB_TXT0001() As String
            Get
                Return ResourceManager.GetString("RT_CTAB_TXT0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DATA_PDURC() As String
            Get
                Return ResourceManager.GetString("RT_DATA_PDURC", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DATA_PDURW() As String
            Get
                Return ResourceManager.GetString("RT_DATA_PDURW", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DATA_PFINISH() As String
            Get
                Return ResourceManager.GetString("RT_DATA_PFINISH", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DATA_PNUMS() As String
            Get
                Return ResourceManager.GetString("RT_DATA_PNUMS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DATA_PSTART() As String
            Get
                Return ResourceManager.GetString("RT_DATA_PSTART", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DATA_PSTATUS() As String
            Get
                Return ResourceManager.GetString("RT_DATA_PSTATUS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DATA_SACT() As String
            Get
                Return ResourceManager.GetString("RT_DATA_SACT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DATA_SACTION() As String
            Get
                Return ResourceManager.GetString("RT_DATA_SACTION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DATA_SAPPR() As String
            Get
                Return ResourceManager.GetString("RT_DATA_SAPPR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DATA_SDURC() As String
            Get
                Return ResourceManager.GetString("RT_DATA_SDURC", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DATA_SDURW() As String
            Get
                Return ResourceManager.GetString("RT_DATA_SDURW", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DATA_SFINISH() As String
            Get
                Return ResourceManager.GetString("RT_DATA_SFINISH", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DATA_SSTART() As String
            Get
                Return ResourceManager.GetString("RT_DATA_SSTART", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DATA_SSTATUS() As String
            Get
                Return ResourceManager.GetString("RT_DATA_SSTATUS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DATA_SSUBS() As String
            Get
                Return ResourceManager.GetString("RT_DATA_SSUBS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DCOM_ERR0001() As String
            Get
                Return ResourceManager.GetString("RT_DCOM_ERR0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DCON_ERR0001() As String
            Get
                Return ResourceManager.GetString("RT_DCON_ERR0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DCON_ERR0002() As String
            Get
                Return ResourceManager.GetString("RT_DCON_ERR0002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DCON_ERR0003() As String
            Get
                Return ResourceManager.GetString("RT_DCON_ERR0003", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DDFS_ERR0001() As String
            Get
                Return ResourceManager.GetString("RT_DDFS_ERR0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DDOC_ERR0001() As String
            Get
                Return ResourceManager.GetString("RT_DDOC_ERR0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DDOC_ERR0002() As String
            Get
                Return ResourceManager.GetString("RT_DDOC_ERR0002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DDOC_ERR0003() As String
            Get
                Return ResourceManager.GetString("RT_DDOC_ERR0003", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DREP_ERR0001() As String
            Get
                Return ResourceManager.GetString("RT_DREP_ERR0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DREP_ERR0002() As String
            Get
                Return ResourceManager.GetString("RT_DREP_ERR0002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_DREP_TXT0001() As String
            Get
                Return ResourceManager.GetString("RT_DREP_TXT0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FEXOPT_CB1TEXT() As String
            Get
                Return ResourceManager.GetString("RT_FEXOPT_CB1TEXT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FEXOPT_FRMTEXT() As String
            Get
                Return ResourceManager.GetString("RT_FEXOPT_FRMTEXT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FEXOPT_GRB1TEXT() As String
            Get
                Return ResourceManager.GetString("RT_FEXOPT_GRB1TEXT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FEXOPT_GRB2TEXT() As String
            Get
                Return ResourceManager.GetString("RT_FEXOPT_GRB2TEXT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FEXOPT_LBL1TEXT() As String
            Get
                Return ResourceManager.GetString("RT_FEXOPT_LBL1TEXT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FEXOPT_RB1TEXT() As String
            Get
                Return ResourceManager.GetString("RT_FEXOPT_RB1TEXT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FEXOPT_RB2TEXT() As String
            Get
                Return ResourceManager.GetString("RT_FEXOPT_RB2TEXT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FEXOPT_RB3TEXT() As String
            Get
                Return ResourceManager.GetString("RT_FEXOPT_RB3TEXT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FFIL_TXT0001() As String
            Get
                Return ResourceManager.GetString("RT_FFIL_TXT0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FFIL_TXT0002() As String
            Get
                Return ResourceManager.GetString("RT_FFIL_TXT0002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FFIL_TXT0003() As String
            Get
                Return ResourceManager.GetString("RT_FFIL_TXT0003", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FFIL_TXT0004() As String
            Get
                Return ResourceManager.GetString("RT_FFIL_TXT0004", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FFIL_TXT0005() As String
            Get
                Return ResourceManager.GetString("RT_FFIL_TXT0005", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FFIL_TXT0006() As String
            Get
                Return ResourceManager.GetString("RT_FFIL_TXT0006", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FFIL_TXT0007() As String
            Get
                Return ResourceManager.GetString("RT_FFIL_TXT0007", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FHA_TXT0001() As String
            Get
                Return ResourceManager.GetString("RT_FHA_TXT0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FHA_TXT0002() As String
            Get
                Return ResourceManager.GetString("RT_FHA_TXT0002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FPIC_ERR0001() As String
            Get
                Return ResourceManager.GetString("RT_FPIC_ERR0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FPIC_TXT0001() As String
            Get
                Return ResourceManager.GetString("RT_FPIC_TXT0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FPIC_TXT0002() As String
            Get
                Return ResourceManager.GetString("RT_FPIC_TXT0002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FPIC_TXT0003() As String
            Get
                Return ResourceManager.GetString("RT_FPIC_TXT0003", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FREP_TXT0001() As String
            Get
                Return ResourceManager.GetString("RT_FREP_TXT0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FREP_TXT0002() As String
            Get
                Return ResourceManager.GetString("RT_FREP_TXT0002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FREP_TXT0003() As String
            Get
                Return ResourceManager.GetString("RT_FREP_TXT0003", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FREP_TXT0004() As String
            Get
                Return ResourceManager.GetString("RT_FREP_TXT0004", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FREP_TXT0005() As String
            Get
                Return ResourceManager.GetString("RT_FREP_TXT0005", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FSAV_TXT0001() As String
            Get
                Return ResourceManager.GetString("RT_FSAV_TXT0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FSAV_TXT0002() As String
            Get
                Return ResourceManager.GetString("RT_FSAV_TXT0002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FSAV_TXT0003() As String
            Get
                Return ResourceManager.GetString("RT_FSAV_TXT0003", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FSET_TXT0001() As String
            Get
                Return ResourceManager.GetString("RT_FSET_TXT0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FSET_TXT0002() As String
            Get
                Return ResourceManager.GetString("RT_FSET_TXT0002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FSET_TXT0003() As String
            Get
                Return ResourceManager.GetString("RT_FSET_TXT0003", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FSET_TXT0004() As String
            Get
                Return ResourceManager.GetString("RT_FSET_TXT0004", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FSET_TXT0005() As String
            Get
                Return ResourceManager.GetString("RT_FSET_TXT0005", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FSET_TXT0006() As String
            Get
                Return ResourceManager.GetString("RT_FSET_TXT0006", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FSET_TXT0007() As String
            Get
                Return ResourceManager.GetString("RT_FSET_TXT0007", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FSET_TXT0008() As String
            Get
                Return ResourceManager.GetString("RT_FSET_TXT0008", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FSET_TXT0009() As String
            Get
                Return ResourceManager.GetString("RT_FSET_TXT0009", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_FSET_TXT0010() As String
            Get
                Return ResourceManager.GetString("RT_FSET_TXT0010", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0001() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0002() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0003() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0003", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0004() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0004", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0005() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0005", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0006() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0006", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0007() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0007", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0008() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0008", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0009() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0009", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0010() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0010", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0011() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0011", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0012() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0012", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0013() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0013", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0014() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0014", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0015() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0015", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0016() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0016", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0017() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0017", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0018() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0018", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0019() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0019", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0020() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0020", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0021() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0021", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0022() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0022", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_MAIN_TXT0023() As String
            Get
                Return ResourceManager.GetString("RT_MAIN_TXT0023", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_SMDO_TXT0002() As String
            Get
                Return ResourceManager.GetString("RT_SMDO_TXT0002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_SMDO_TXT0003() As String
            Get
                Return ResourceManager.GetString("RT_SMDO_TXT0003", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_SMDO_TXT0004() As String
            Get
                Return ResourceManager.GetString("RT_SMDO_TXT0004", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RT_SMOD_TXT0001() As String
            Get
                Return ResourceManager.GetString("RT_SMOD_TXT0001", resourceCulture)
            End Get
        End Property

    End Module
End Namespace
