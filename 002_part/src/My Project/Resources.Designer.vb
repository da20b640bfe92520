Namespace My.Resources
    ' Strongly typed access to My Project/Resources.resx.
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property config_sms_account() As String
            Get
                Return ResourceManager.GetString("config_sms_account")
            End Get
        End Property

        Friend ReadOnly Property config_sms_account_password() As String
            Get
                Return ResourceManager.GetString("config_sms_account_password")
            End Get
        End Property

        Friend ReadOnly Property config_sms_account_token() As String
            Get
                Return ResourceManager.GetString("config_sms_account_token")
            End Get
        End Property

        Friend ReadOnly Property config_sms_account_user() As String
            Get
                Return ResourceManager.GetString("config_sms_account_user")
            End Get
        End Property

        Friend ReadOnly Property config_sms_phone() As String
            Get
                Return ResourceManager.GetString("config_sms_phone")
            End Get
        End Property

        Friend ReadOnly Property email() As String
            Get
                Return ResourceManager.GetString("email")
            End Get
        End Property

        Friend ReadOnly Property facebook_post() As String
            Get
                Return ResourceManager.GetString("facebook_post")
            End Get
        End Property

        Friend ReadOnly Property facebook_message() As String
            Get
                Return ResourceManager.GetString("facebook_message")
            End Get
        End Property

        Friend ReadOnly Property empty() As String
            Get
                Return ResourceManager.GetString("empty")
            End Get
        End Property

        Friend ReadOnly Property log_timestamp_format() As String
            Get
                Return ResourceManager.GetString("log_timestamp_format")
            End Get
        End Property

        Friend ReadOnly Property sms_account_email() As String
            Get
                Return ResourceManager.GetString("sms_account_email")
            End Get
        End Property

        Friend ReadOnly Property sms_account_facebook_post() As String
            Get
                Return ResourceManager.GetString("sms_account_facebook_post")
            End Get
        End Property

        Friend ReadOnly Property sms_account_facebook_message_() As String
            Get
                Return ResourceManager.GetString("sms_account_facebook_message_")
            End Get
        End Property

        Friend ReadOnly Property sms_key() As String
            Get
                Return ResourceManager.GetString("sms_key")
            End Get
        End Property

        Friend ReadOnly Property sms_value() As String
            Get
                Return ResourceManager.GetString("sms_value")
            End Get
        End Property

        Friend ReadOnly Property sms_success() As String
            Get
                Return ResourceManager.GetString("sms_success")
            End Get
        End Property

        Friend ReadOnly Property sms_no_success() As String
            Get
                Return ResourceManager.GetString("sms_no_success")
            End Get
        End Property

        Friend ReadOnly Property sms_test() As String
            Get
                Return ResourceManager.GetString("sms_test")
            End Get
        End Property

        Friend ReadOnly Property sms_test_end() As String
            Get
                Return ResourceManager.GetString("sms_test_end")
            End Get
        End Property

        Friend ReadOnly Property success() As String
            Get
                Return ResourceManager.GetString("success")
            End Get
        End Property

        Friend ReadOnly Property ALERT() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ALERT"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property loading_small() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("loading_small"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
