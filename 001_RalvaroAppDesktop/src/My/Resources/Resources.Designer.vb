Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Ralvaro.App.Desktop.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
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

        Friend ReadOnly Property _stop() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stop", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property add_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property address_book_minus_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("address_book_minus_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property address_book_open_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("address_book_open_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property address_book_pencil_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("address_book_pencil_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property address_book_plus_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("address_book_plus_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_down_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_down_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_left() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_left", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_left_red() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_left_red", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_right() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_right", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_right_green() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_right_green", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_stop_down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_stop_down", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_stop_left() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_stop_left", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_stop_right() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_stop_right", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_stop_up() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_stop_up", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_turn_left_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_turn_left_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property aukro_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("aukro_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property barcode_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("barcode_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property barcode_link_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("barcode_link_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property barcode_plus_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("barcode_plus_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blank() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blank", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property block_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("block_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blog() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blog", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blog_arrow_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blog_arrow_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blog_minus_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blog_minus_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blogs() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blogs", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blogs_stack() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blogs_stack", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property box() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("box", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property box_arrow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("box_arrow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property box_minus_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("box_minus_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property box_plus_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("box_plus_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bullet_green() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bullet_green", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bullet_red() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bullet_red", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bullet_yellow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bullet_yellow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property calculator_pencil() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("calculator_pencil", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancel_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cancel_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cart_put() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cart_put", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cart_remove() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cart_remove", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property chart() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("chart", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property comment() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("comment", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property complete_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("complete_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ConnectionErrorMessage() As String
            Get
                Return ResourceManager.GetString("ConnectionErrorMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property copy_address_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("copy_address_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cross_button_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cross_button_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property csv_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("csv_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property currency() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("currency", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property customer_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("customer_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property customer_minus_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("customer_minus_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property czech_post() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("czech_post", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property czechpost_onlineposting() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("czechpost_onlineposting", resourceCulture), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property document_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("document_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property document_copy_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("document_copy_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property document_minus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("document_minus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property document_select() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("document_select", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property document_template_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("document_template_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property document_text_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("document_text_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property down_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("down_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property download_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("download_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dpd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("dpd", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property edit_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edit_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property eet_green() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("eet_green", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property eet_red() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("eet_red", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property equalizer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("equalizer", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property excel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("excel", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property export_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("export_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property export_xml_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("export_xml_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fast_forward() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("fast_forward", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FatalErrorMessage() As String
            Get
                Return ResourceManager.GetString("FatalErrorMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property file_96() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("file_96", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property filter() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("filter", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property filter_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("filter_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property filter_plus_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("filter_plus_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flag() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("flag", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flag_gray() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("flag_gray", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property form_magnify_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("form_magnify_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property form_plus_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("form_plus_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property form_setting_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("form_setting_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fsp2003() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("fsp2003", resourceCulture), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property gopay() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gopay", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property history_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("history_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property html() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("html", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property import_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("import_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property information_64() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("information_64", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property IntegrationCzechPostResponseCode() As Byte()
            Get
                Return CType(ResourceManager.GetObject("IntegrationCzechPostResponseCode", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property invoice() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("invoice", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property join_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("join_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property link_add_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("link_add_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property link_delete_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("link_delete_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property magnifier_zoom_actual() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("magnifier_zoom_actual", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mail_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("mail_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property money_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("money_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property money_s3() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("money_s3", resourceCulture), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property ok_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ok_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property open_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("open_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property open_folder_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("open_folder_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property open_item_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("open_item_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property order_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("order_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property order_magnify_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("order_magnify_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property package_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("package_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property payu_2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("payu_2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pdf() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pdf", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pencil_button_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pencil_button_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pin_down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pin_down", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pin_left() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pin_left", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property play() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("play", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property plus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("plus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property plus_button_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("plus_button_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ppl() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ppl", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property preview_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("preview_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property print_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("print_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property property_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("property_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property refresh_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("refresh_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property remove_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("remove_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property right_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("right_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property select_form() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("select_form", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property shopping_basket_arrow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("shopping_basket_arrow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property source_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("source_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property status_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("status_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property store() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("store", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tick() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tick", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property truck() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("truck", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property up_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("up_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property upload_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("upload_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property wrench_screwdriver_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("wrench_screwdriver_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
