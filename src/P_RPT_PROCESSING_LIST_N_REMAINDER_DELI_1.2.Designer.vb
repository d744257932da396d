Partial Class P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2
    Inherits Calvenex.B_PFP1

    Friend WithEvents vS2 As Calvenex.SpreadP1
    Friend WithEvents PanelP11 As Calvenex.PanelP1
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents vS1 As Calvenex.SpreadP1
    Friend WithEvents vS1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents objPERSON As Calvenex.TextSelect
    Friend WithEvents objTEAM As Calvenex.TextSelect
    Friend WithEvents objPOTCD As Calvenex.TextSelect
    Friend WithEvents objFILENO As Calvenex.TextSelect
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents objJSEL As System.Windows.Forms.ComboBox
    Friend WithEvents objGCODE As Calvenex.TextSelect
    Friend WithEvents objBUYER As Calvenex.TextSelect
    Friend WithEvents objAREA As Calvenex.TextSelect
    Friend WithEvents objSTNO As Calvenex.TextSelect
    Friend WithEvents OBJPSEL_CHK As Calvenex.CheckSelect
    Friend WithEvents objDATE As Calvenex.DateSelect
    Friend WithEvents objCO As Calvenex.ComboSelect
    Friend WithEvents objprccd As Calvenex.RadioSelect
    Friend WithEvents OBJWCHK As Calvenex.RadioSelect
    Friend WithEvents OBJNDATE_CHK As CheckBox
    Friend WithEvents OBJDELI_COMBO As ComboSelect
    Friend WithEvents OBJDELI_STAN As RadioSelect
    Friend WithEvents OBJSHIP_WCHK As RadioSelect
    Friend WithEvents OBJPROD_PERSON As TextSelect
    Friend WithEvents objPERSON_CHK As RadioSelect
    Friend WithEvents OBJWEEK_CHK_ALL As CheckBox
    Friend WithEvents OBJWEEK_CHK_SUB As CheckBox
    Friend WithEvents OBJWEEK_CHK As CheckBox
    Friend WithEvents objORIGIN As CheckSelect
    Friend WithEvents Button2 As Button
    Friend WithEvents OBJ_OH As ComboBox
    Friend WithEvents objprccd1 As RadioSelect
    Friend WithEvents OBJSALESDIVISION As TextSelect
End Class
