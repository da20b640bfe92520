Namespace Text
    ''' <summary>
    ''' The program's strings. A member with a Hangul name hides one of the program's own strings and
    ''' returns its own name, so keys, file and table names stay distinct and agree between writer
    ''' and reader.
    ''' </summary>
    Partial Public Class StringTable
        ''' <summary>
        ''' Returns "뎦", the same text as its name, and KeyDbServer is set from it. The literal must
        ''' match the name for the rule in the class summary to hold. .NET interns string literals,
        ''' so every call gives back the same string instance.
        ''' </summary>
        Public Shared Function 뎦() As String
            Return "뎦"
        End Function
        ''' <summary>
        ''' Returns "뎨", which KeyDbPassword holds. "뎨" is also the start of every 뎨… member's text,
        ''' so these keys are distinct only when strings are compared whole, never by prefix.
        ''' </summary>
        Public Shared Function 뎨() As String
            Return "뎨"
        End Function
        Public Shared Function 뎨뎣() As String
            Return "뎨뎣"
        End Function
        Public Shared Function 뎨뎥() As String
            Return "뎨뎥"
        End Function
        Public Shared Function 뎨뎧() As String
            Return "뎨뎧"
        End Function
        ''' <summary>
        ''' Returns "뎨뎪", the value of KeyPerCustomerDays.
        ''' </summary>
        Public Shared Function 뎨뎪() As String
            Return "뎨뎪"
        End Function
        Public Shared Function 뎨뎫() As String
            Return "뎨뎫"
        End Function
        Public Shared Function 뎨뎰() As String
            Return "뎨뎰"
        End Function
        ''' <summary>
        ''' Returns "뎨뎳", the text that KeyMode holds.
        ''' </summary>
        Public Shared Function 뎨뎳() As String
            Return "뎨뎳"
        End Function
        Public Shared Function 뎨뎻() As String
            Return "뎨뎻"
        End Function
        Public Shared Function 뎨뎿() As String
            Return "뎨뎿"
        End Function
        Public Shared Function 뎨돂() As String
            Return "뎨돂"
        End Function
        Public Shared Function 뎨돋() As String
            Return "뎨돋"
        End Function
        Public Shared Function 뎨돎() As String
            Return "뎨돎"
        End Function
        Public Shared Function 뎨돏() As String
            Return "뎨돏"
        End Function
        Public Shared Function 뎨돔() As String
            Return "뎨돔"
        End Function
        Public Shared Function 뎨돕() As String
            Return "뎨돕"
        End Function
        Public Shared Function 뎨돗() As String
            Return "뎨돗"
        End Function
        Public Shared Function 뎨돣() As String
            Return "뎨돣"
        End Function
        Public Shared Function 뎨돭() As String
            Return "뎨돭"
        End Function
        ''' <summary>
        ''' Returns "뎨돱", the value of KeyResendDays.
        ''' </summary>
        Public Shared Function 뎨돱() As String
            Return "뎨돱"
        End Function
        Public Shared Function 뎨돳() As String
            Return "뎨돳"
        End Function
        Public Shared Function 뎨됂() As String
            Return "뎨됂"
        End Function
        Public Shared Function 뎨됆() As String
            Return "뎨됆"
        End Function
        Public Shared Function 뎨됈() As String
            Return "뎨됈"
        End Function
        Public Shared Function 뎨됉() As String
            Return "뎨됉"
        End Function
        Public Shared Function 뎨됐() As String
            Return "뎨됐"
        End Function
        Public Shared Function 뎨됕() As String
            Return "뎨됕"
        End Function
        Public Shared Function 뎨됖() As String
            Return "뎨됖"
        End Function
        Public Shared Function 뎨됛() As String
            Return "뎨됛"
        End Function
        ''' <summary>
        ''' Returns "도", which KeySmsApiUrlB holds. It is a single character, like 뎦, 뎨, 돰, 돸, 됈, 됔
        ''' and 됙.
        ''' </summary>
        Public Shared Function 도() As String
            Return "도"
        End Function
        ''' <summary>
        ''' Returns "돰", the value of KeyDbName. It is the first character of every 돰… member's
        ''' text, so whole-string comparison is what keeps KeyDbName apart from those keys.
        ''' </summary>
        Public Shared Function 돰() As String
            Return "돰"
        End Function
        ''' <summary>
        ''' Returns "돰뎞", the value of KeySmsNotYetDue.
        ''' </summary>
        Public Shared Function 돰뎞() As String
            Return "돰뎞"
        End Function
        Public Shared Function 돰뎟() As String
            Return "돰뎟"
        End Function
        Public Shared Function 돰뎠() As String
            Return "돰뎠"
        End Function
        Public Shared Function 돰뎡() As String
            Return "돰뎡"
        End Function
        ''' <summary>
        ''' Returns "돰뎣", the value of KeySmsOverdue.
        ''' </summary>
        Public Shared Function 돰뎣() As String
            Return "돰뎣"
        End Function
        Public Shared Function 돰뎥() As String
            Return "돰뎥"
        End Function
        ''' <summary>
        ''' Returns "돰뎦". It ends in the same character as 뎦 (KeyDbServer) but is a separate key,
        ''' because the two strings differ as wholes.
        ''' </summary>
        Public Shared Function 돰뎦() As String
            Return "돰뎦"
        End Function
        ''' <summary>
        ''' Returns "돰뎨", the value of KeySendLimit.
        ''' </summary>
        Public Shared Function 돰뎨() As String
            Return "돰뎨"
        End Function
        Public Shared Function 돰뎩() As String
            Return "돰뎩"
        End Function
        Public Shared Function 돰뎪() As String
            Return "돰뎪"
        End Function
        Public Shared Function 돰뎫() As String
            Return "돰뎫"
        End Function
        ''' <summary>
        ''' Returns "돰뎬", the value of KeyGroupSubject.
        ''' </summary>
        Public Shared Function 돰뎬() As String
            Return "돰뎬"
        End Function
        Public Shared Function 돰뎭() As String
            Return "돰뎭"
        End Function
        ''' <summary>
        ''' Returns "돰뎮", the value of KeySubjectOverdue.
        ''' </summary>
        Public Shared Function 돰뎮() As String
            Return "돰뎮"
        End Function
        Public Shared Function 돰뎯() As String
            Return "돰뎯"
        End Function
        Public Shared Function 돰뎱() As String
            Return "돰뎱"
        End Function
        Public Shared Function 돰뎲() As String
            Return "돰뎲"
        End Function
        Public Shared Function 돰뎳() As String
            Return "돰뎳"
        End Function
        Public Shared Function 돰뎴() As String
            Return "돰뎴"
        End Function
        Public Shared Function 돰뎸() As String
            Return "돰뎸"
        End Function
        ''' <summary>
        ''' Returns "돰뎻", the value of KeySmsApiUrl.
        ''' </summary>
        Public Shared Function 돰뎻() As String
            Return "돰뎻"
        End Function
        Public Shared Function 돰뎾() As String
            Return "돰뎾"
        End Function
        ''' <summary>
        ''' Returns "돰뎿", the value of KeySmsDueToday.
        ''' </summary>
        Public Shared Function 돰뎿() As String
            Return "돰뎿"
        End Function
        Public Shared Function 돰돀() As String
            Return "돰돀"
        End Function
        Public Shared Function 돰돆() As String
            Return "돰돆"
        End Function
        ''' <summary>
        ''' Returns "돰돇", the value of KeyGroupSmsText.
        ''' </summary>
        Public Shared Function 돰돇() As String
            Return "돰돇"
        End Function
        Public Shared Function 돰돈() As String
            Return "돰돈"
        End Function
        ''' <summary>
        ''' Returns "돰돊", the value of KeySubjectDueToday.
        ''' </summary>
        Public Shared Function 돰돊() As String
            Return "돰돊"
        End Function
        Public Shared Function 돰돏() As String
            Return "돰돏"
        End Function
        Public Shared Function 돰돐() As String
            Return "돰돐"
        End Function
        Public Shared Function 돰돒() As String
            Return "돰돒"
        End Function
        Public Shared Function 돰돓() As String
            Return "돰돓"
        End Function
        Public Shared Function 돰돕() As String
            Return "돰돕"
        End Function
        Public Shared Function 돰돖() As String
            Return "돰돖"
        End Function
        ''' <summary>
        ''' Returns "돰돗", the value of KeyModemPort.
        ''' </summary>
        Public Shared Function 돰돗() As String
            Return "돰돗"
        End Function
        Public Shared Function 돰돘() As String
            Return "돰돘"
        End Function
        Public Shared Function 돰돚() As String
            Return "돰돚"
        End Function
        Public Shared Function 돰돛() As String
            Return "돰돛"
        End Function
        Public Shared Function 돰돟() As String
            Return "돰돟"
        End Function
        Public Shared Function 돰돠() As String
            Return "돰돠"
        End Function
        Public Shared Function 돰돡() As String
            Return "돰돡"
        End Function
        Public Shared Function 돰돣() As String
            Return "돰돣"
        End Function
        Public Shared Function 돰돤() As String
            Return "돰돤"
        End Function
        Public Shared Function 돰돥() As String
            Return "돰돥"
        End Function
        Public Shared Function 돰돦() As String
            Return "돰돦"
        End Function
        Public Shared Function 돰돧() As String
            Return "돰돧"
        End Function
        Public Shared Function 돰돩() As String
            Return "돰돩"
        End Function
        Public Shared Function 돰돪() As String
            Return "돰돪"
        End Function
        Public Shared Function 돰돫() As String
            Return "돰돫"
        End Function
        ''' <summary>
        ''' Returns "돰돯", the value of KeyModemOption1.
        ''' </summary>
        Public Shared Function 돰돯() As String
            Return "돰돯"
        End Function
        ''' <summary>
        ''' Returns "돰돰", the value of KeyThrottleSeconds. It repeats its first character, and the
        ''' text still equals the name.
        ''' </summary>
        Public Shared Function 돰돰() As String
            Return "돰돰"
        End Function
        ''' <summary>
        ''' Returns "돰돲", the value of KeySmsRecentlyOverdue.
        ''' </summary>
        Public Shared Function 돰돲() As String
            Return "돰돲"
        End Function
        Public Shared Function 돰돴() As String
            Return "돰돴"
        End Function
        Public Shared Function 돰돵() As String
            Return "돰돵"
        End Function
        ''' <summary>
        ''' Returns "돰돸", the value of KeyOverdueDays.
        ''' </summary>
        Public Shared Function 돰돸() As String
            Return "돰돸"
        End Function
        Public Shared Function 돰돼() As String
            Return "돰돼"
        End Function
        Public Shared Function 돰돾() As String
            Return "돰돾"
        End Function
        Public Shared Function 돰됂() As String
            Return "돰됂"
        End Function
        Public Shared Function 돰됃() As String
            Return "돰됃"
        End Function
        Public Shared Function 돰됄() As String
            Return "돰됄"
        End Function
        Public Shared Function 돰됅() As String
            Return "돰됅"
        End Function
        Public Shared Function 돰됆() As String
            Return "돰됆"
        End Function
        ''' <summary>
        ''' Returns "돰됇", the value of KeyModemOption2.
        ''' </summary>
        Public Shared Function 돰됇() As String
            Return "돰됇"
        End Function
        Public Shared Function 돰됈() As String
            Return "돰됈"
        End Function
        ''' <summary>
        ''' Returns "돰됉", the value of KeyUseAttachments.
        ''' </summary>
        Public Shared Function 돰됉() As String
            Return "돰됉"
        End Function
        ''' <summary>
        ''' Returns "돰됊", the value of KeySubjectRecentlyOverdue.
        ''' </summary>
        Public Shared Function 돰됊() As String
            Return "돰됊"
        End Function
        Public Shared Function 돰됌() As String
            Return "돰됌"
        End Function
        ''' <summary>
        ''' Returns "돰됍", the value of KeySmsProvider.
        ''' </summary>
        Public Shared Function 돰됍() As String
            Return "돰됍"
        End Function
        Public Shared Function 돰됑() As String
            Return "돰됑"
        End Function
        Public Shared Function 돰됒() As String
            Return "돰됒"
        End Function
        Public Shared Function 돰됓() As String
            Return "돰됓"
        End Function
        Public Shared Function 돰됖() As String
            Return "돰됖"
        End Function
        Public Shared Function 돰됙() As String
            Return "돰됙"
        End Function
        Public Shared Function 돰됛() As String
            Return "돰됛"
        End Function
        ''' <summary>
        ''' Returns "돰된", the value of KeySubjectNotYetDue.
        ''' </summary>
        Public Shared Function 돰된() As String
            Return "돰된"
        End Function
        Public Shared Function 돰됝() As String
            Return "돰됝"
        End Function
        Public Shared Function 돸() As String
            Return "돸"
        End Function
        ''' <summary>
        ''' Returns "됈", the value of KeyTestMode. Its character starts the 됈… texts, including
        ''' MailSecureOn's value.
        ''' </summary>
        Public Shared Function 됈() As String
            Return "됈"
        End Function
        Public Shared Function 됈뎠() As String
            Return "됈뎠"
        End Function
        ''' <summary>
        ''' Returns "됈돈", the value of KeySmsSender.
        ''' </summary>
        Public Shared Function 됈돈() As String
            Return "됈돈"
        End Function
        ''' <summary>
        ''' Returns "됈돔". StringTable takes this as the value MailSecureOn, not as a settings key,
        ''' so it names something compared with or stored under a key.
        ''' </summary>
        Public Shared Function 됈돔() As String
            Return "됈돔"
        End Function
        ''' <summary>
        ''' Returns "됈돖", the value of KeySmsPassword.
        ''' </summary>
        Public Shared Function 됈돖() As String
            Return "됈돖"
        End Function
        ''' <summary>
        ''' Returns "됈돴", the value of KeySmsApi.
        ''' </summary>
        Public Shared Function 됈돴() As String
            Return "됈돴"
        End Function
        ''' <summary>
        ''' Returns "됈돾", the value of KeyMarkReminded.
        ''' </summary>
        Public Shared Function 됈돾() As String
            Return "됈돾"
        End Function
        Public Shared Function 됈됂() As String
            Return "됈됂"
        End Function
        ''' <summary>
        ''' Returns "됈됄", the value of KeySmsLogin.
        ''' </summary>
        Public Shared Function 됈됄() As String
            Return "됈됄"
        End Function
        Public Shared Function 됔() As String
            Return "됔"
        End Function
        ''' <summary>
        ''' Returns "됙", the value of KeyDbUser. The mail settings keys all start with this
        ''' character.
        ''' </summary>
        Public Shared Function 됙() As String
            Return "됙"
        End Function
        ''' <summary>
        ''' Returns "됙뎟", the value of KeyMailFrom.
        ''' </summary>
        Public Shared Function 됙뎟() As String
            Return "됙뎟"
        End Function
        ''' <summary>
        ''' Returns "됙뎩", the value of KeyMailServer.
        ''' </summary>
        Public Shared Function 됙뎩() As String
            Return "됙뎩"
        End Function
        ''' <summary>
        ''' Returns "됙뎲", the value of KeyMailUser.
        ''' </summary>
        Public Shared Function 됙뎲() As String
            Return "됙뎲"
        End Function
        Public Shared Function 됙돂() As String
            Return "됙돂"
        End Function
        ''' <summary>
        ''' Returns "됙돆", the value of KeyMailPassword.
        ''' </summary>
        Public Shared Function 됙돆() As String
            Return "됙돆"
        End Function
        Public Shared Function 됙돈() As String
            Return "됙돈"
        End Function
        ''' <summary>
        ''' Returns "됙돋", the value of KeyMinDays.
        ''' </summary>
        Public Shared Function 됙돋() As String
            Return "됙돋"
        End Function
        ''' <summary>
        ''' Returns "됙돎", the value of KeyOverdueFrom. It is paired with 됙됕, which gives
        ''' KeyOverdueTo.
        ''' </summary>
        Public Shared Function 됙돎() As String
            Return "됙돎"
        End Function
        ''' <summary>
        ''' Returns "됙돒", the value of KeyThrottle.
        ''' </summary>
        Public Shared Function 됙돒() As String
            Return "됙돒"
        End Function
        Public Shared Function 됙돖() As String
            Return "됙돖"
        End Function
        ''' <summary>
        ''' Returns "됙돘", the value of KeyReportRecipient.
        ''' </summary>
        Public Shared Function 됙돘() As String
            Return "됙돘"
        End Function
        ''' <summary>
        ''' Returns "됙돠", the value of KeyLimitSends.
        ''' </summary>
        Public Shared Function 됙돠() As String
            Return "됙돠"
        End Function
        Public Shared Function 됙돥() As String
            Return "됙돥"
        End Function
        ''' <summary>
        ''' Returns "됙돦", the value of KeyMailSecure. Its setting sits beside MailSecureOn, whose
        ''' value comes from 됈돔.
        ''' </summary>
        Public Shared Function 됙돦() As String
            Return "됙돦"
        End Function
        ''' <summary>
        ''' Returns "됙돫", the value of KeyMailFromName.
        ''' </summary>
        Public Shared Function 됙돫() As String
            Return "됙돫"
        End Function
        ''' <summary>
        ''' Returns "됙돴", the value of KeyMailPort.
        ''' </summary>
        Public Shared Function 됙돴() As String
            Return "됙돴"
        End Function
        Public Shared Function 됙됅() As String
            Return "됙됅"
        End Function
        Public Shared Function 됙됐() As String
            Return "됙됐"
        End Function
        ''' <summary>
        ''' Returns "됙됕", the value of KeyOverdueTo, the upper end of the range that starts at
        ''' KeyOverdueFrom.
        ''' </summary>
        Public Shared Function 됙됕() As String
            Return "됙됕"
        End Function
    End Class
End Namespace
