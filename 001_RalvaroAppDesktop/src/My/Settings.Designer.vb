Option Strict On
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.6.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("760, 500")>  _
        Public Property frmMainSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmMainSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmMainSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmMainLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmMainLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmMainLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmMainState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmMainState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmMainState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("640, 297")>  _
        Public Property frmAukroTemplateSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmAukroTemplateSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmAukroTemplateSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmAukroTemplateLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmAukroTemplateLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmAukroTemplateLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmAukroTemplateState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmAukroTemplateState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmAukroTemplateState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmAukroItemLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmAukroItemLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmAukroItemLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("475, 517")>  _
        Public Property frmAukroItemSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmAukroItemSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmAukroItemSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmAukroItemState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmAukroItemState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmAukroItemState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmBuyLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmBuyLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmBuyLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("526, 550")>  _
        Public Property frmBuySize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmBuySize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmBuySize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmBuyState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmBuyState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmBuyState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmEmailTemplateLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmEmailTemplateLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmEmailTemplateLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("412, 438")>  _
        Public Property frmEmailTemplateSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmEmailTemplateSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmEmailTemplateSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmEmailTemplateState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmEmailTemplateState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmEmailTemplateState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmProductLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmProductLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmProductLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("525, 570")>  _
        Public Property frmProductSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmProductSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmProductSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmProductState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmProductState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmProductState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmItemTemplateLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmItemTemplateLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmItemTemplateLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("340, 270")>  _
        Public Property frmItemTemplateSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmItemTemplateSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmItemTemplateSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmItemTemplateState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmItemTemplateState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmItemTemplateState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmItemTemplateParamLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmItemTemplateParamLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmItemTemplateParamLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("300, 265")>  _
        Public Property frmItemTemplateParamSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmItemTemplateParamSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmItemTemplateParamSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmItemTemplateParamState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmItemTemplateParamState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmItemTemplateParamState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmOrderLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmOrderLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmOrderLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("526, 550")>  _
        Public Property frmOrderSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmOrderSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmOrderSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmOrderState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmOrderState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmOrderState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property TemplatePrintFormLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("TemplatePrintFormLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("TemplatePrintFormLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("526, 550")>  _
        Public Property TemplatePrintFormSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("TemplatePrintFormSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("TemplatePrintFormSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property TemplatePrintFormState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("TemplatePrintFormState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("TemplatePrintFormState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmSelectLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmSelectLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmSelectLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("761, 502")>  _
        Public Property frmSelectSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmSelectSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmSelectSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmSelectState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmSelectState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmSelectState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmServisCustomerLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmServisCustomerLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmServisCustomerLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("503, 550")>  _
        Public Property frmServisCustomerSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmServisCustomerSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmServisCustomerSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmServisCustomerState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmServisCustomerState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmServisCustomerState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmServisDealerLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmServisDealerLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmServisDealerLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("497, 491")>  _
        Public Property frmServisDealerSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmServisDealerSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmServisDealerSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmServisDealerState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmServisDealerState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmServisDealerState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property frmBankAccountLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmBankAccountLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmBankAccountLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property frmPaymentLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmPaymentLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmPaymentLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property frmCustomerLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmCustomerLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmCustomerLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property frmHistoryLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmHistoryLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmHistoryLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property frmItemBuyLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmItemBuyLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmItemBuyLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property frmItemOrderLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmItemOrderLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmItemOrderLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property ShopOpenCartProductFormLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("ShopOpenCartProductFormLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("ShopOpenCartProductFormLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property frmOrderDeliveryLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmOrderDeliveryLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmOrderDeliveryLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property frmOrderStateLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmOrderStateLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmOrderStateLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property PrintFormLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("PrintFormLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("PrintFormLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property frmPrintFormLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmPrintFormLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmPrintFormLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property frmSettingsLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmSettingsLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmSettingsLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("localhost")>  _
        Public Property DBServer() As String
            Get
                Return CType(Me("DBServer"),String)
            End Get
            Set
                Me("DBServer") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("root")>  _
        Public Property DBLogin() As String
            Get
                Return CType(Me("DBLogin"),String)
            End Get
            Set
                Me("DBLogin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property DBPassword() As String
            Get
                Return CType(Me("DBPassword"),String)
            End Get
            Set
                Me("DBPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property frmItemBuyPairLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmItemBuyPairLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmItemBuyPairLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmItemBuyPairSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmItemBuyPairSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmItemBuyPairSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmItemBuyPairState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmItemBuyPairState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmItemBuyPairState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property FileDialogPath() As String
            Get
                Return CType(Me("FileDialogPath"),String)
            End Get
            Set
                Me("FileDialogPath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmItemBuySerialLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmItemBuySerialLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmItemBuySerialLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("310, 460")>  _
        Public Property frmItemBuySerialSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmItemBuySerialSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmItemBuySerialSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmItemBuySerialState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmItemBuySerialState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmItemBuySerialState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmSelectSerialLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmSelectSerialLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmSelectSerialLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("300, 300")>  _
        Public Property frmSelectSerialSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmSelectSerialSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmSelectSerialSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmSelectSerialState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmSelectSerialState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmSelectSerialState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmItemOrderSerialLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmItemOrderSerialLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmItemOrderSerialLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("310, 410")>  _
        Public Property frmItemOrderSerialSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmItemOrderSerialSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmItemOrderSerialSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmItemOrderSerialState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmItemOrderSerialState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmItemOrderSerialState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmServisDealerBulkLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmServisDealerBulkLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmServisDealerBulkLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("526, 450")>  _
        Public Property frmServisDealerBulkSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmServisDealerBulkSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmServisDealerBulkSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmServisDealerBulkState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmServisDealerBulkState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmServisDealerBulkState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmServisCustomerBulkLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmServisCustomerBulkLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmServisCustomerBulkLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("526, 450")>  _
        Public Property frmServisCustomerBulkSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmServisCustomerBulkSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmServisCustomerBulkSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmServisCustomerBulkState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmServisCustomerBulkState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmServisCustomerBulkState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property frmSelectXmlChecked() As Boolean
            Get
                Return CType(Me("frmSelectXmlChecked"),Boolean)
            End Get
            Set
                Me("frmSelectXmlChecked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("600, 400")>  _
        Public Property frmSettingSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmSettingSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmSettingSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmShopAukroProductLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmShopAukroProductLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmShopAukroProductLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("450, 570")>  _
        Public Property frmShopAukroProductSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmShopAukroProductSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmShopAukroProductSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmShopAukroProductState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmShopAukroProductState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmShopAukroProductState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property frmShopAukroProductShipmentLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmShopAukroProductShipmentLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmShopAukroProductShipmentLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property frmShopAukroDealLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmShopAukroDealLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmShopAukroDealLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property frmProductImagePath() As String
            Get
                Return CType(Me("frmProductImagePath"),String)
            End Get
            Set
                Me("frmProductImagePath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ralvaro_platform")>  _
        Public Property DBDatabase() As String
            Get
                Return CType(Me("DBDatabase"),String)
            End Get
            Set
                Me("DBDatabase") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property DBOnlineEmail() As String
            Get
                Return CType(Me("DBOnlineEmail"),String)
            End Get
            Set
                Me("DBOnlineEmail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property DBOnlinePassword() As String
            Get
                Return CType(Me("DBOnlinePassword"),String)
            End Get
            Set
                Me("DBOnlinePassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmShopAukroShipmentLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmShopAukroShipmentLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmShopAukroShipmentLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("550, 450")>  _
        Public Property frmShopAukroShipmentSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmShopAukroShipmentSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmShopAukroShipmentSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property frmShopAukroShipmentState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("frmShopAukroShipmentState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("frmShopAukroShipmentState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property ShopImportDetailFormLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("ShopImportDetailFormLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("ShopImportDetailFormLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("300, 250")>  _
        Public Property ShopImportDetailFormSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("ShopImportDetailFormSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("ShopImportDetailFormSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property ShopImportDetailFormState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("ShopImportDetailFormState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("ShopImportDetailFormState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property ShopImportProductFormLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("ShopImportProductFormLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("ShopImportProductFormLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property ShopImportSummaryFormLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("ShopImportSummaryFormLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("ShopImportSummaryFormLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("400, 300")>  _
        Public Property ShopImportSummaryFormSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("ShopImportSummaryFormSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("ShopImportSummaryFormSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property ShopImportSummaryFormState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("ShopImportSummaryFormState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("ShopImportSummaryFormState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property OrderParameterFormLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("OrderParameterFormLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("OrderParameterFormLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("400, 300")>  _
        Public Property OrderParameterFormSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("OrderParameterFormSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("OrderParameterFormSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property OrderParameterFormState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("OrderParameterFormState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("OrderParameterFormState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("200")>  _
        Public Property MainFormSplitterDistance() As Integer
            Get
                Return CType(Me("MainFormSplitterDistance"),Integer)
            End Get
            Set
                Me("MainFormSplitterDistance") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2017-01-01")>  _
        Public Property LastNotificationDate() As Date
            Get
                Return CType(Me("LastNotificationDate"),Date)
            End Get
            Set
                Me("LastNotificationDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property CashPaymentFormLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("CashPaymentFormLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("CashPaymentFormLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property frmPrintLocation() As String
            Get
                Return CType(Me("frmPrintLocation"),String)
            End Get
            Set
                Me("frmPrintLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property SynchronizationOverviewFormLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("SynchronizationOverviewFormLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("SynchronizationOverviewFormLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("400, 300")>  _
        Public Property SynchronizationOverviewFormSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("SynchronizationOverviewFormSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("SynchronizationOverviewFormSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property SynchronizationOverviewFormState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("SynchronizationOverviewFormState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("SynchronizationOverviewFormState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property CollectionFormLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("CollectionFormLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("CollectionFormLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("400, 300")>  _
        Public Property CollectionFormSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("CollectionFormSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("CollectionFormSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property CollectionFormState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("CollectionFormState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("CollectionFormState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property AssemblyFormLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("AssemblyFormLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("AssemblyFormLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("300, 250")>  _
        Public Property AssemblyFormSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("AssemblyFormSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("AssemblyFormSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property AssemblyFormState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("AssemblyFormState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("AssemblyFormState") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://service.example/")>  _
        Public ReadOnly Property ServiceUrl() As String
            Get
                Return CType(Me("ServiceUrl"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://log.example/")>  _
        Public ReadOnly Property LoggifyUrl() As String
            Get
                Return CType(Me("LoggifyUrl"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://management.example/")>  _
        Public ReadOnly Property ManagementUrl() As String
            Get
                Return CType(Me("ManagementUrl"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("260, 138")>  _
        Public Property SelectFormSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("SelectFormSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("SelectFormSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SIMPLE")>  _
        Public Property SearchType() As Ralvaro.App.Desktop.Controllers.SearchType
            Get
                Return CType(Me("SearchType"),Ralvaro.App.Desktop.Controllers.SearchType)
            End Get
            Set
                Me("SearchType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SearchEnabled() As Boolean
            Get
                Return CType(Me("SearchEnabled"),Boolean)
            End Get
            Set
                Me("SearchEnabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("640, 320")>  _
        Public Property SellActionFormSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("SellActionFormSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("SellActionFormSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property SellActionFormState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("SellActionFormState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("SellActionFormState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ParallelWindowsEnabled() As Boolean
            Get
                Return CType(Me("ParallelWindowsEnabled"),Boolean)
            End Get
            Set
                Me("ParallelWindowsEnabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property InvoiceFormLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("InvoiceFormLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("InvoiceFormLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("400, 300")>  _
        Public Property InvoiceFormSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("InvoiceFormSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("InvoiceFormSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property InvoiceFormState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("InvoiceFormState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("InvoiceFormState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgradeSettings() As Boolean
            Get
                Return CType(Me("UpgradeSettings"),Boolean)
            End Get
            Set
                Me("UpgradeSettings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowChangeLog() As Boolean
            Get
                Return CType(Me("ShowChangeLog"),Boolean)
            End Get
            Set
                Me("ShowChangeLog") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property SellActionFormLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("SellActionFormLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("SellActionFormLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property IntegrationAukroCategorySelectionFormSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("IntegrationAukroCategorySelectionFormSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("IntegrationAukroCategorySelectionFormSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Minimized")>  _
        Public Property IntegrationAukroCategorySelectionFormState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("IntegrationAukroCategorySelectionFormState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("IntegrationAukroCategorySelectionFormState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property IntegrationAukroCategorySelectionFormLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("IntegrationAukroCategorySelectionFormLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("IntegrationAukroCategorySelectionFormLocation") = value
            End Set
        End Property
    End Class
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.Ralvaro.App.Desktop.My.MySettings
            Get
                Return Global.Ralvaro.App.Desktop.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
