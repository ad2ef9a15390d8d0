Namespace ds_cjenik_ugoTableAdapters

    ''' <summary>
    ''' Table adapter of the v_cjenik table of ds_cjenik_ugo. The price-list report sets only
    ''' ClearBeforeFill; mod_dx_reports hands the report its data itself.
    ''' </summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code")> _
    Partial Public Class v_cjenikAdapter
        Inherits Global.System.ComponentModel.Component

        Public Property ClearBeforeFill As Boolean = True
    End Class
End Namespace
