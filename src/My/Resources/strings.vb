' Gives typed, read-only access to the application's localized strings, with one shared property
' per resource key. The first property read builds a single ResourceManager and caches it in a
' shared field. Every string property then looks up its key through that manager, passing the
' shared culture override. Setting Culture changes the language of every later read at once, while
' leaving it Nothing lets each lookup follow the calling thread's current UI culture. All members
' are shared, so callers read strings through the type name and never need an instance.
Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class strings
        
        ''' <summary>
        ''' Holds the manager built on first access by the ResourceManager property. It is Nothing
        ''' until then, and afterwards the same object serves every lookup in the class.
        ''' </summary>
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        ''' <summary>
        ''' This culture is passed to every GetString call. It stays Nothing unless Culture is
        ''' assigned, and a Nothing culture makes ResourceManager use the current thread's
        ''' CurrentUICulture at the moment of each individual lookup.
        ''' </summary>
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        ''' <summary>
        ''' The constructor only calls the base constructor, because all state in the class is
        ''' shared and there is nothing per instance to set up.
        ''' </summary>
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
                ' The reference check runs on every access, but the manager is only constructed
                ' while the field is still empty, so the base name and assembly are resolved once
                ' and then reused.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' The base name must match the manifest name of the compiled resource file
                    ' embedded in this type's assembly. Construction does not check this, so a
                    ' mismatch only shows up when the first GetString throws
                    ' MissingManifestResourceException.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("VoipSMS.strings", GetType(strings).Assembly)
                    ' The manager is stored only after its construction has finished, so the field
                    ' is either empty or holds a complete manager.
                    resourceMan = temp
                End If
                ' Every string property reaches the resources through this getter, so they all
                ' share the one cached manager.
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
                ' Returns Nothing until some caller assigns a culture, and that is the state in
                ' which lookups follow the thread's UI culture.
                Return resourceCulture
            End Get
            Set
                ' Assigning here switches every string property at once, because they all read
                ' this one shared field. For example, after setting fr-FR a lookup tries fr-FR
                ' resources, then fr, then the neutral resources. Assigning Nothing goes back to
                ' following the thread's UI culture.
                resourceCulture = value
            End Set
        End Property
        
        ''' <summary>
        ''' The key literal, not the property name, decides which entry is read. Renaming the
        ''' property leaves the lookup unchanged, but changing the literal needs a matching entry in
        ''' the resource file. GetString returns Nothing when no culture in the fallback chain has
        ''' an entry with this key.
        ''' </summary>
        Friend Shared ReadOnly Property addedit_account() As String
            Get
                Return ResourceManager.GetString("addedit_account", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' The confirm_delete keys share a prefix but are separate entries, so a translation must
        ''' supply each one or that key falls back to the neutral text.
        ''' </summary>
        Friend Shared ReadOnly Property confirm_delete() As String
            Get
                Return ResourceManager.GetString("confirm_delete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property confirm_delete_account() As String
            Get
                Return ResourceManager.GetString("confirm_delete_account", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' This is looked up like its siblings; nothing here ties it to the other confirm_delete
        ''' entries apart from the key prefix.
        ''' </summary>
        Friend Shared ReadOnly Property confirm_delete_all() As String
            Get
                Return ResourceManager.GetString("confirm_delete_all", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property confirm_delete_favorite() As String
            Get
                Return ResourceManager.GetString("confirm_delete_favorite", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property confirm_delete_message() As String
            Get
                Return ResourceManager.GetString("confirm_delete_message", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' A missing entry gives Nothing rather than an exception, so the caller receives Nothing
        ''' in place of text.
        ''' </summary>
        Friend Shared ReadOnly Property error_couldnotloadmessages() As String
            Get
                Return ResourceManager.GetString("error_couldnotloadmessages", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property error_invalidrecipient() As String
            Get
                Return ResourceManager.GetString("error_invalidrecipient", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property error_invalidrecipient_message() As String
            Get
                Return ResourceManager.GetString("error_invalidrecipient_message", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' The lookup happens on each read and nothing is cached per property in this class, so a
        ''' Culture change between two reads gives text in the new culture.
        ''' </summary>
        Friend Shared ReadOnly Property error_noaccounts() As String
            Get
                Return ResourceManager.GetString("error_noaccounts", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property error_noaccountspecified() As String
            Get
                Return ResourceManager.GetString("error_noaccountspecified", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property error_nofilespecified() As String
            Get
                Return ResourceManager.GetString("error_nofilespecified", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property error_sendmessage_failed() As String
            Get
                Return ResourceManager.GetString("error_sendmessage_failed", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property export() As String
            Get
                Return ResourceManager.GetString("export", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property export_failed() As String
            Get
                Return ResourceManager.GetString("export_failed", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' The key is matched exactly as written here, including its spelling, and the default
        ''' lookup is case-sensitive, so the resource entry must carry this exact name.
        ''' </summary>
        Friend Shared ReadOnly Property export_succesfully() As String
            Get
                Return ResourceManager.GetString("export_succesfully", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property file_saved_as() As String
            Get
                Return ResourceManager.GetString("file_saved_as", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property folders_inbox() As String
            Get
                Return ResourceManager.GetString("folders_inbox", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' This entry is separate from folders_inbox, and each is looked up independently through
        ''' the shared manager and culture.
        ''' </summary>
        Friend Shared ReadOnly Property folders_inbox_messages() As String
            Get
                Return ResourceManager.GetString("folders_inbox_messages", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property folders_password() As String
            Get
                Return ResourceManager.GetString("folders_password", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' Reads go through the same lazy manager as every other property, so the first string read
        ''' anywhere in the class pays the construction cost.
        ''' </summary>
        Friend Shared ReadOnly Property folders_passwordinvalid() As String
            Get
                Return ResourceManager.GetString("folders_passwordinvalid", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property folders_sentitems() As String
            Get
                Return ResourceManager.GetString("folders_sentitems", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property folders_sentitems_messages() As String
            Get
                Return ResourceManager.GetString("folders_sentitems_messages", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' The literal "import" is used as the key exactly as it stands and shares no lookup with
        ''' import_failed or import_succesfully.
        ''' </summary>
        Friend Shared ReadOnly Property import() As String
            Get
                Return ResourceManager.GetString("import", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property import_failed() As String
            Get
                Return ResourceManager.GetString("import_failed", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' The key is spelled as written, so the resource entry must use the same spelling for the
        ''' lookup to find it.
        ''' </summary>
        Friend Shared ReadOnly Property import_succesfully() As String
            Get
                Return ResourceManager.GetString("import_succesfully", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property inbox() As String
            Get
                Return ResourceManager.GetString("inbox", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property intercept_intercept() As String
            Get
                Return ResourceManager.GetString("intercept_intercept", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property intercept_savecopy() As String
            Get
                Return ResourceManager.GetString("intercept_savecopy", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' The key "message" is distinct from every sendmessage_ key; the prefix does not group or
        ''' nest entries.
        ''' </summary>
        Friend Shared ReadOnly Property message() As String
            Get
                Return ResourceManager.GetString("message", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property none() As String
            Get
                Return ResourceManager.GetString("none", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property notification() As String
            Get
                Return ResourceManager.GetString("notification", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property notification_delete() As String
            Get
                Return ResourceManager.GetString("notification_delete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property notification_dismiss() As String
            Get
                Return ResourceManager.GetString("notification_dismiss", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' The _descr, _title and _whattodo keys are three independent entries, with no ordering or
        ''' linkage among them beyond their names.
        ''' </summary>
        Friend Shared ReadOnly Property notification_newmessage_descr() As String
            Get
                Return ResourceManager.GetString("notification_newmessage_descr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property notification_newmessage_title() As String
            Get
                Return ResourceManager.GetString("notification_newmessage_title", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property notification_newmessage_whattodo() As String
            Get
                Return ResourceManager.GetString("notification_newmessage_whattodo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property notification_viewmessage() As String
            Get
                Return ResourceManager.GetString("notification_viewmessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property select_file() As String
            Get
                Return ResourceManager.GetString("select_file", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sendmessage_details() As String
            Get
                Return ResourceManager.GetString("sendmessage_details", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sendmessage_done() As String
            Get
                Return ResourceManager.GetString("sendmessage_done", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sendmessage_error() As String
            Get
                Return ResourceManager.GetString("sendmessage_error", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' The key is matched exactly as written, so the resource entry must use the same spelling.
        ''' </summary>
        Friend Shared ReadOnly Property sendmessage_erroroccured() As String
            Get
                Return ResourceManager.GetString("sendmessage_erroroccured", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sendmessage_failed() As String
            Get
                Return ResourceManager.GetString("sendmessage_failed", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' The stored value is returned as is, with no formatting or substitution applied here.
        ''' </summary>
        Friend Shared ReadOnly Property sendmessage_message_of() As String
            Get
                Return ResourceManager.GetString("sendmessage_message_of", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sendmessage_operationaborted() As String
            Get
                Return ResourceManager.GetString("sendmessage_operationaborted", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sendmessage_recipient() As String
            Get
                Return ResourceManager.GetString("sendmessage_recipient", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sendmessage_sending() As String
            Get
                Return ResourceManager.GetString("sendmessage_sending", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' This key is separate from folders_sentitems and folders_sentitems_messages, so each
        ''' needs its own entry per culture.
        ''' </summary>
        Friend Shared ReadOnly Property sentitems() As String
            Get
                Return ResourceManager.GetString("sentitems", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' A property named text simply reads the entry keyed "text"; the name carries no special
        ''' meaning to the lookup.
        ''' </summary>
        Friend Shared ReadOnly Property text() As String
            Get
                Return ResourceManager.GetString("text", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property update_checkingversion() As String
            Get
                Return ResourceManager.GetString("update_checkingversion", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' Like every property here, this passes the shared resourceCulture, so a Culture set
        ''' anywhere in the program affects it too.
        ''' </summary>
        Friend Shared ReadOnly Property update_completed() As String
            Get
                Return ResourceManager.GetString("update_completed", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property update_connecting() As String
            Get
                Return ResourceManager.GetString("update_connecting", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property update_newversionavailable() As String
            Get
                Return ResourceManager.GetString("update_newversionavailable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property update_nonewversionavailable() As String
            Get
                Return ResourceManager.GetString("update_nonewversionavailable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property validate_fillallfields() As String
            Get
                Return ResourceManager.GetString("validate_fillallfields", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' A Nothing result here means the key is absent from every culture in the fallback chain,
        ''' not that the entry holds an empty string.
        ''' </summary>
        Friend Shared ReadOnly Property warning_disablestoremessages() As String
            Get
                Return ResourceManager.GetString("warning_disablestoremessages", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' The value comes back as a plain string from the resource table, and no file or other
        ''' format handling happens in this class.
        ''' </summary>
        Friend Shared ReadOnly Property xml() As String
            Get
                Return ResourceManager.GetString("xml", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property yes() As String
            Get
                ' This last property follows the same pattern: it performs a fresh lookup through
                ' the cached manager with the shared culture on each read.
                Return ResourceManager.GetString("yes", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
