Namespace My.rs
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Menu
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Calvenex.Menu", GetType(Menu).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property rsE_00() As String
            Get
                Return ResourceManager.GetString("rsE_00", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsE_001() As String
            Get
                Return ResourceManager.GetString("rsE_001", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsE_09() As String
            Get
                Return ResourceManager.GetString("rsE_09", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsE_090() As String
            Get
                Return ResourceManager.GetString("rsE_090", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsE_10() As String
            Get
                Return ResourceManager.GetString("rsE_10", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Msg
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Calvenex.Msg", GetType(Msg).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property rsM_0001() As String
            Get
                Return ResourceManager.GetString("rsM_0001", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsM_0002() As String
            Get
                Return ResourceManager.GetString("rsM_0002", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsM_0003() As String
            Get
                Return ResourceManager.GetString("rsM_0003", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsM_0004() As String
            Get
                Return ResourceManager.GetString("rsM_0004", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsM_0005() As String
            Get
                Return ResourceManager.GetString("rsM_0005", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsM_0006() As String
            Get
                Return ResourceManager.GetString("rsM_0006", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsM_0007() As String
            Get
                Return ResourceManager.GetString("rsM_0007", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsM_0008() As String
            Get
                Return ResourceManager.GetString("rsM_0008", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsM_0009() As String
            Get
                Return ResourceManager.GetString("rsM_0009", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsM_0010() As String
            Get
                Return ResourceManager.GetString("rsM_0010", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsM_0011() As String
            Get
                Return ResourceManager.GetString("rsM_0011", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsM_0012() As String
            Get
                Return ResourceManager.GetString("rsM_0012", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Name
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Calvenex.Name", GetType(Name).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property rsH_Basic() As String
            Get
                Return ResourceManager.GetString("rsH_Basic", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_BU() As String
            Get
                Return ResourceManager.GetString("rsH_BU", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_BUSEO() As String
            Get
                Return ResourceManager.GetString("rsH_BUSEO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_Buyer() As String
            Get
                Return ResourceManager.GetString("rsH_Buyer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_BuyerBOM() As String
            Get
                Return ResourceManager.GetString("rsH_BuyerBOM", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_Customer() As String
            Get
                Return ResourceManager.GetString("rsH_Customer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_DECISION() As String
            Get
                Return ResourceManager.GetString("rsH_DECISION", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_DESIGN() As String
            Get
                Return ResourceManager.GetString("rsH_DESIGN", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_EDICust() As String
            Get
                Return ResourceManager.GetString("rsH_EDICust", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_EDINO() As String
            Get
                Return ResourceManager.GetString("rsH_EDINO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_Fabric() As String
            Get
                Return ResourceManager.GetString("rsH_Fabric", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_GJ() As String
            Get
                Return ResourceManager.GetString("rsH_GJ", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_ImportLC() As String
            Get
                Return ResourceManager.GetString("rsH_ImportLC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_JAKJINO() As String
            Get
                Return ResourceManager.GetString("rsH_JAKJINO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_Machine() As String
            Get
                Return ResourceManager.GetString("rsH_Machine", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_NO() As String
            Get
                Return ResourceManager.GetString("rsH_NO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_Order() As String
            Get
                Return ResourceManager.GetString("rsH_Order", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_Person() As String
            Get
                Return ResourceManager.GetString("rsH_Person", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_CALDANOR4471() As String
            Get
                Return ResourceManager.GetString("rsH_CALDANOR4471", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_PROCESSING() As String
            Get
                Return ResourceManager.GetString("rsH_PROCESSING", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_RECIPE_CODE() As String
            Get
                Return ResourceManager.GetString("rsH_RECIPE_CODE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_SANO() As String
            Get
                Return ResourceManager.GetString("rsH_SANO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_Style() As String
            Get
                Return ResourceManager.GetString("rsH_Style", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_TG() As String
            Get
                Return ResourceManager.GetString("rsH_TG", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_Yarn() As String
            Get
                Return ResourceManager.GetString("rsH_Yarn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_YOrdered() As String
            Get
                Return ResourceManager.GetString("rsH_YOrdered", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsH_YSALES() As String
            Get
                Return ResourceManager.GetString("rsH_YSALES", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Account() As String
            Get
                Return ResourceManager.GetString("rsI_Account", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Basic() As String
            Get
                Return ResourceManager.GetString("rsI_Basic", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Buyer() As String
            Get
                Return ResourceManager.GetString("rsI_Buyer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Customer() As String
            Get
                Return ResourceManager.GetString("rsI_Customer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Decision() As String
            Get
                Return ResourceManager.GetString("rsI_Decision", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_ExportLC() As String
            Get
                Return ResourceManager.GetString("rsI_ExportLC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Fabric() As String
            Get
                Return ResourceManager.GetString("rsI_Fabric", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_FabricAdjust() As String
            Get
                Return ResourceManager.GetString("rsI_FabricAdjust", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_FabricSample() As String
            Get
                Return ResourceManager.GetString("rsI_FabricSample", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_FInitStock() As String
            Get
                Return ResourceManager.GetString("rsI_FInitStock", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_ImportLC() As String
            Get
                Return ResourceManager.GetString("rsI_ImportLC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_InputAccept() As String
            Get
                Return ResourceManager.GetString("rsI_InputAccept", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Jakji() As String
            Get
                Return ResourceManager.GetString("rsI_Jakji", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_LCCard() As String
            Get
                Return ResourceManager.GetString("rsI_LCCard", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Machine() As String
            Get
                Return ResourceManager.GetString("rsI_Machine", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Nego() As String
            Get
                Return ResourceManager.GetString("rsI_Nego", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Order() As String
            Get
                Return ResourceManager.GetString("rsI_Order", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_OrderNeed() As String
            Get
                Return ResourceManager.GetString("rsI_OrderNeed", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_OrderNeed_F() As String
            Get
                Return ResourceManager.GetString("rsI_OrderNeed_F", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_OrderPlan() As String
            Get
                Return ResourceManager.GetString("rsI_OrderPlan", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_OrderY() As String
            Get
                Return ResourceManager.GetString("rsI_OrderY", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Payment() As String
            Get
                Return ResourceManager.GetString("rsI_Payment", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Person() As String
            Get
                Return ResourceManager.GetString("rsI_Person", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Prod() As String
            Get
                Return ResourceManager.GetString("rsI_Prod", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Prod_FILE() As String
            Get
                Return ResourceManager.GetString("rsI_Prod_FILE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Prod_FILE_SALES() As String
            Get
                Return ResourceManager.GetString("rsI_Prod_FILE_SALES", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Prod_FILE_YARN() As String
            Get
                Return ResourceManager.GetString("rsI_Prod_FILE_YARN", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Prod_FILE_YARN_DETAIL() As String
            Get
                Return ResourceManager.GetString("rsI_Prod_FILE_YARN_DETAIL", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Prod_FILENO_DETAIL() As String
            Get
                Return ResourceManager.GetString("rsI_Prod_FILENO_DETAIL", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_ProdJul() As String
            Get
                Return ResourceManager.GetString("rsI_ProdJul", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsi_PROFIT_LOSS() As String
            Get
                Return ResourceManager.GetString("rsi_PROFIT_LOSS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsi_PROFIT_LOSS_NON_BUSINESS() As String
            Get
                Return ResourceManager.GetString("rsi_PROFIT_LOSS_NON_BUSINESS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsi_PROFIT_LOSS_PROD() As String
            Get
                Return ResourceManager.GetString("rsi_PROFIT_LOSS_PROD", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_ProformaIV() As String
            Get
                Return ResourceManager.GetString("rsI_ProformaIV", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_RECIPE_CODE() As String
            Get
                Return ResourceManager.GetString("rsI_RECIPE_CODE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Sanction() As String
            Get
                Return ResourceManager.GetString("rsI_Sanction", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Taxpayment() As String
            Get
                Return ResourceManager.GetString("rsI_Taxpayment", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_Yarn() As String
            Get
                Return ResourceManager.GetString("rsI_Yarn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_YarnAdjust() As String
            Get
                Return ResourceManager.GetString("rsI_YarnAdjust", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_YarnInput() As String
            Get
                Return ResourceManager.GetString("rsI_YarnInput", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_YARNOUTPUT_MOVE() As String
            Get
                Return ResourceManager.GetString("rsI_YARNOUTPUT_MOVE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_YarnOutputIn() As String
            Get
                Return ResourceManager.GetString("rsI_YarnOutputIn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_YInitStock() As String
            Get
                Return ResourceManager.GetString("rsI_YInitStock", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_YOrder() As String
            Get
                Return ResourceManager.GetString("rsI_YOrder", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_YOrdered() As String
            Get
                Return ResourceManager.GetString("rsI_YOrdered", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsI_YRequest() As String
            Get
                Return ResourceManager.GetString("rsI_YRequest", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsl_APPROVAL() As String
            Get
                Return ResourceManager.GetString("rsl_APPROVAL", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsl_dyesauxiliary_account() As String
            Get
                Return ResourceManager.GetString("rsl_dyesauxiliary_account", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsl_dyesauxiliary_finitcharge() As String
            Get
                Return ResourceManager.GetString("rsl_dyesauxiliary_finitcharge", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsl_IAPPROVAL() As String
            Get
                Return ResourceManager.GetString("rsl_IAPPROVAL", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsl_materials_account() As String
            Get
                Return ResourceManager.GetString("rsl_materials_account", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsl_materials_finitcharge() As String
            Get
                Return ResourceManager.GetString("rsl_materials_finitcharge", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsl_PO_IN() As String
            Get
                Return ResourceManager.GetString("rsl_PO_IN", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsL_PROFIT_LOSS() As String
            Get
                Return ResourceManager.GetString("rsL_PROFIT_LOSS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsl_Progress() As String
            Get
                Return ResourceManager.GetString("rsl_Progress", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsl_SALES() As String
            Get
                Return ResourceManager.GetString("rsl_SALES", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsl_Stotal() As String
            Get
                Return ResourceManager.GetString("rsl_Stotal", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_BEFORE_AFTER_APPROVAL() As String
            Get
                Return ResourceManager.GetString("rsR_BEFORE_AFTER_APPROVAL", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_BEFORE_AFTER_TOT() As String
            Get
                Return ResourceManager.GetString("rsR_BEFORE_AFTER_TOT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_EdiXmlSend() As String
            Get
                Return ResourceManager.GetString("rsR_EdiXmlSend", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_FabricSample() As String
            Get
                Return ResourceManager.GetString("rsR_FabricSample", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_HU() As String
            Get
                Return ResourceManager.GetString("rsR_HU", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_INPUT() As String
            Get
                Return ResourceManager.GetString("rsR_INPUT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_InputAccept() As String
            Get
                Return ResourceManager.GetString("rsR_InputAccept", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_Jakji() As String
            Get
                Return ResourceManager.GetString("rsR_Jakji", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JakjiA() As String
            Get
                Return ResourceManager.GetString("rsR_JakjiA", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JakjiB() As String
            Get
                Return ResourceManager.GetString("rsR_JakjiB", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JakjiSend() As String
            Get
                Return ResourceManager.GetString("rsR_JakjiSend", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JCODE() As String
            Get
                Return ResourceManager.GetString("rsR_JCODE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JUNGSAN() As String
            Get
                Return ResourceManager.GetString("rsR_JUNGSAN", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JUNGSAN_HU() As String
            Get
                Return ResourceManager.GetString("rsR_JUNGSAN_HU", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JUNGSAN_HU_T() As String
            Get
                Return ResourceManager.GetString("rsR_JUNGSAN_HU_T", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JUNGSAN_HU_VAT() As String
            Get
                Return ResourceManager.GetString("rsR_JUNGSAN_HU_VAT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JUNGSAN_INPUT() As String
            Get
                Return ResourceManager.GetString("rsR_JUNGSAN_INPUT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JUNGSAN_INPUT_T() As String
            Get
                Return ResourceManager.GetString("rsR_JUNGSAN_INPUT_T", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JUNGSAN_INPUT_T_VAT() As String
            Get
                Return ResourceManager.GetString("rsR_JUNGSAN_INPUT_T_VAT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JUNGSAN_INPUT_VAT() As String
            Get
                Return ResourceManager.GetString("rsR_JUNGSAN_INPUT_VAT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JUNGSAN_OUTPUT() As String
            Get
                Return ResourceManager.GetString("rsR_JUNGSAN_OUTPUT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JUNGSAN_PAYMENT() As String
            Get
                Return ResourceManager.GetString("rsR_JUNGSAN_PAYMENT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JUNGSAN_PAYMENT_VAT() As String
            Get
                Return ResourceManager.GetString("rsR_JUNGSAN_PAYMENT_VAT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JUNGSAN_SUN() As String
            Get
                Return ResourceManager.GetString("rsR_JUNGSAN_SUN", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JUNGSAN_SUN_VAT() As String
            Get
                Return ResourceManager.GetString("rsR_JUNGSAN_SUN_VAT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_JUNGSAN_WONSA() As String
            Get
                Return ResourceManager.GetString("rsR_JUNGSAN_WONSA", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_LCCard() As String
            Get
                Return ResourceManager.GetString("rsR_LCCard", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_LCCard_DETAIL() As String
            Get
                Return ResourceManager.GetString("rsR_LCCard_DETAIL", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_LCCardA() As String
            Get
                Return ResourceManager.GetString("rsR_LCCardA", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_MATERIALS() As String
            Get
                Return ResourceManager.GetString("rsR_MATERIALS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_ORDER() As String
            Get
                Return ResourceManager.GetString("rsR_ORDER", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_OUTOUT() As String
            Get
                Return ResourceManager.GetString("rsR_OUTOUT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_OUTPUT() As String
            Get
                Return ResourceManager.GetString("rsR_OUTPUT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_Progress() As String
            Get
                Return ResourceManager.GetString("rsR_Progress", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_SAGO() As String
            Get
                Return ResourceManager.GetString("rsR_SAGO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_SPEC() As String
            Get
                Return ResourceManager.GetString("rsR_SPEC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_SUN() As String
            Get
                Return ResourceManager.GetString("rsR_SUN", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_WONDANJAEGO() As String
            Get
                Return ResourceManager.GetString("rsR_WONDANJAEGO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_WONSAJAEGO() As String
            Get
                Return ResourceManager.GetString("rsR_WONSAJAEGO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_YOrdered() As String
            Get
                Return ResourceManager.GetString("rsR_YOrdered", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsR_YRequest() As String
            Get
                Return ResourceManager.GetString("rsR_YRequest", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Sel
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Calvenex.Sel", GetType(Sel).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property rsS_APPCDCHK2() As String
            Get
                Return ResourceManager.GetString("rsS_APPCDCHK2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_BSEL() As String
            Get
                Return ResourceManager.GetString("rsS_BSEL", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_CENTERING() As String
            Get
                Return ResourceManager.GetString("rsS_CENTERING", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_CSEL() As String
            Get
                Return ResourceManager.GetString("rsS_CSEL", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_FCHK() As String
            Get
                Return ResourceManager.GetString("rsS_FCHK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_FONTSORT() As String
            Get
                Return ResourceManager.GetString("rsS_FONTSORT", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_FONTSTYLE() As String
            Get
                Return ResourceManager.GetString("rsS_FONTSTYLE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_FONTTYPE() As String
            Get
                Return ResourceManager.GetString("rsS_FONTTYPE", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_GPSEL() As String
            Get
                Return ResourceManager.GetString("rsS_GPSEL", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_JBGU() As String
            Get
                Return ResourceManager.GetString("rsS_JBGU", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_LCCHK() As String
            Get
                Return ResourceManager.GetString("rsS_LCCHK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_ORIENTATION() As String
            Get
                Return ResourceManager.GetString("rsS_ORIENTATION", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_OSEL() As String
            Get
                Return ResourceManager.GetString("rsS_OSEL", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_PSEL() As String
            Get
                Return ResourceManager.GetString("rsS_PSEL", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_PSEL_TMS() As String
            Get
                Return ResourceManager.GetString("rsS_PSEL_TMS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_RPT_WCHK() As String
            Get
                Return ResourceManager.GetString("rsS_RPT_WCHK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_RPTSCHK() As String
            Get
                Return ResourceManager.GetString("rsS_RPTSCHK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_RPTWCHK() As String
            Get
                Return ResourceManager.GetString("rsS_RPTWCHK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_SJGU() As String
            Get
                Return ResourceManager.GetString("rsS_SJGU", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_USEL() As String
            Get
                Return ResourceManager.GetString("rsS_USEL", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_WCHK() As String
            Get
                Return ResourceManager.GetString("rsS_WCHK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_WSEL() As String
            Get
                Return ResourceManager.GetString("rsS_WSEL", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_YCHK() As String
            Get
                Return ResourceManager.GetString("rsS_YCHK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_YESNO() As String
            Get
                Return ResourceManager.GetString("rsS_YESNO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rsS_YSEL() As String
            Get
                Return ResourceManager.GetString("rsS_YSEL", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
