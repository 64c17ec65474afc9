Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class AppResources

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("GlucoGuardian.Presentation.Phone.AppResources", GetType(AppResources).Assembly)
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
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Analyzer.
        '''</summary>
        Public Shared ReadOnly Property msg_Analyzer() As String
            Get
                Return ResourceManager.GetString("msg_Analyzer", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Are you sure?.
        '''</summary>
        Public Shared ReadOnly Property msg_AreYouSure() As String
            Get
                Return ResourceManager.GetString("msg_AreYouSure", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Average.
        '''</summary>
        Public Shared ReadOnly Property msg_Average() As String
            Get
                Return ResourceManager.GetString("msg_Average", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Breakfast.
        '''</summary>
        Public Shared ReadOnly Property msg_Breakfast() As String
            Get
                Return ResourceManager.GetString("msg_Breakfast", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Calculate.
        '''</summary>
        Public Shared ReadOnly Property msg_Calculate() As String
            Get
                Return ResourceManager.GetString("msg_Calculate", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Calculator.
        '''</summary>
        Public Shared ReadOnly Property msg_Calculator() As String
            Get
                Return ResourceManager.GetString("msg_Calculator", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Configuration.
        '''</summary>
        Public Shared ReadOnly Property msg_Configuration() As String
            Get
                Return ResourceManager.GetString("msg_Configuration", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Control.
        '''</summary>
        Public Shared ReadOnly Property msg_Control() As String
            Get
                Return ResourceManager.GetString("msg_Control", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Date.
        '''</summary>
        Public Shared ReadOnly Property msg_Date() As String
            Get
                Return ResourceManager.GetString("msg_Date", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Day.
        '''</summary>
        Public Shared ReadOnly Property msg_Day() As String
            Get
                Return ResourceManager.GetString("msg_Day", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Dinner.
        '''</summary>
        Public Shared ReadOnly Property msg_Dinner() As String
            Get
                Return ResourceManager.GetString("msg_Dinner", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error.
        '''</summary>
        Public Shared ReadOnly Property msg_Error() As String
            Get
                Return ResourceManager.GetString("msg_Error", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Errors.
        '''</summary>
        Public Shared ReadOnly Property msg_Errors() As String
            Get
                Return ResourceManager.GetString("msg_Errors", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Global.
        '''</summary>
        Public Shared ReadOnly Property msg_Global() As String
            Get
                Return ResourceManager.GetString("msg_Global", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to High.
        '''</summary>
        Public Shared ReadOnly Property msg_High() As String
            Get
                Return ResourceManager.GetString("msg_High", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Hour.
        '''</summary>
        Public Shared ReadOnly Property msg_Hour() As String
            Get
                Return ResourceManager.GetString("msg_Hour", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Identifying....
        '''</summary>
        Public Shared ReadOnly Property msg_Identifying() As String
            Get
                Return ResourceManager.GetString("msg_Identifying", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Weight is incorrect.
        '''</summary>
        Public Shared ReadOnly Property msg_IncorrectWeight() As String
            Get
                Return ResourceManager.GetString("msg_IncorrectWeight", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Level.
        '''</summary>
        Public Shared ReadOnly Property msg_Level() As String
            Get
                Return ResourceManager.GetString("msg_Level", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Linear.
        '''</summary>
        Public Shared ReadOnly Property msg_Lineal() As String
            Get
                Return ResourceManager.GetString("msg_Lineal", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Login.
        '''</summary>
        Public Shared ReadOnly Property msg_Login() As String
            Get
                Return ResourceManager.GetString("msg_Login", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Low.
        '''</summary>
        Public Shared ReadOnly Property msg_Low() As String
            Get
                Return ResourceManager.GetString("msg_Low", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Lunch.
        '''</summary>
        Public Shared ReadOnly Property msg_Lunch() As String
            Get
                Return ResourceManager.GetString("msg_Lunch", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Inbox.
        '''</summary>
        Public Shared ReadOnly Property msg_Mailbox() As String
            Get
                Return ResourceManager.GetString("msg_Mailbox", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Main.
        '''</summary>
        Public Shared ReadOnly Property msg_Main() As String
            Get
                Return ResourceManager.GetString("msg_Main", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Message.
        '''</summary>
        Public Shared ReadOnly Property msg_Message() As String
            Get
                Return ResourceManager.GetString("msg_Message", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Messages.
        '''</summary>
        Public Shared ReadOnly Property msg_Messages() As String
            Get
                Return ResourceManager.GetString("msg_Messages", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to New....
        '''</summary>
        Public Shared ReadOnly Property msg_New() As String
            Get
                Return ResourceManager.GetString("msg_New", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Not data.
        '''</summary>
        Public Shared ReadOnly Property msg_NoData() As String
            Get
                Return ResourceManager.GetString("msg_NoData", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to User Name.
        '''</summary>
        Public Shared ReadOnly Property msg_Operator() As String
            Get
                Return ResourceManager.GetString("msg_Operator", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Password.
        '''</summary>
        Public Shared ReadOnly Property msg_Password() As String
            Get
                Return ResourceManager.GetString("msg_Password", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Patient.
        '''</summary>
        Public Shared ReadOnly Property msg_Patient() As String
            Get
                Return ResourceManager.GetString("msg_Patient", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Patients.
        '''</summary>
        Public Shared ReadOnly Property msg_Patients() As String
            Get
                Return ResourceManager.GetString("msg_Patients", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Post Dinner.
        '''</summary>
        Public Shared ReadOnly Property msg_PostDinner() As String
            Get
                Return ResourceManager.GetString("msg_PostDinner", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to QC.
        '''</summary>
        Public Shared ReadOnly Property msg_QC() As String
            Get
                Return ResourceManager.GetString("msg_QC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to QC Ranges.
        '''</summary>
        Public Shared ReadOnly Property msg_QCRanges() As String
            Get
                Return ResourceManager.GetString("msg_QCRanges", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Reactive.
        '''</summary>
        Public Shared ReadOnly Property msg_Reactive() As String
            Get
                Return ResourceManager.GetString("msg_Reactive", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Received.
        '''</summary>
        Public Shared ReadOnly Property msg_Received() As String
            Get
                Return ResourceManager.GetString("msg_Received", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Recipients.
        '''</summary>
        Public Shared ReadOnly Property msg_Recipients() As String
            Get
                Return ResourceManager.GetString("msg_Recipients", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Refresh.
        '''</summary>
        Public Shared ReadOnly Property msg_Refresh() As String
            Get
                Return ResourceManager.GetString("msg_Refresh", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Regular.
        '''</summary>
        Public Shared ReadOnly Property msg_Regular() As String
            Get
                Return ResourceManager.GetString("msg_Regular", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Reset Content.
        '''</summary>
        Public Shared ReadOnly Property msg_ResetContent() As String
            Get
                Return ResourceManager.GetString("msg_ResetContent", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Reset Filter.
        '''</summary>
        Public Shared ReadOnly Property msg_ResetFilter() As String
            Get
                Return ResourceManager.GetString("msg_ResetFilter", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Reset Filters.
        '''</summary>
        Public Shared ReadOnly Property msg_ResetFilters() As String
            Get
                Return ResourceManager.GetString("msg_ResetFilters", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Result.
        '''</summary>
        Public Shared ReadOnly Property msg_Result() As String
            Get
                Return ResourceManager.GetString("msg_Result", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Results.
        '''</summary>
        Public Shared ReadOnly Property msg_Results() As String
            Get
                Return ResourceManager.GetString("msg_Results", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Section.
        '''</summary>
        Public Shared ReadOnly Property msg_Section() As String
            Get
                Return ResourceManager.GetString("msg_Section", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Sended to.
        '''</summary>
        Public Shared ReadOnly Property msg_Sended() As String
            Get
                Return ResourceManager.GetString("msg_Sended", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Sender.
        '''</summary>
        Public Shared ReadOnly Property msg_Sender() As String
            Get
                Return ResourceManager.GetString("msg_Sender", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Send Message.
        '''</summary>
        Public Shared ReadOnly Property msg_SendMessage() As String
            Get
                Return ResourceManager.GetString("msg_SendMessage", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Service.
        '''</summary>
        Public Shared ReadOnly Property msg_Service() As String
            Get
                Return ResourceManager.GetString("msg_Service", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Show Report.
        '''</summary>
        Public Shared ReadOnly Property msg_ShowReport() As String
            Get
                Return ResourceManager.GetString("msg_ShowReport", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Subject.
        '''</summary>
        Public Shared ReadOnly Property msg_Subject() As String
            Get
                Return ResourceManager.GetString("msg_Subject", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Total.
        '''</summary>
        Public Shared ReadOnly Property msg_Total() As String
            Get
                Return ResourceManager.GetString("msg_Total", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to U/L.
        '''</summary>
        Public Shared ReadOnly Property msg_Units() As String
            Get
                Return ResourceManager.GetString("msg_Units", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to User.
        '''</summary>
        Public Shared ReadOnly Property msg_User() As String
            Get
                Return ResourceManager.GetString("msg_User", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The User does not exist.
        '''</summary>
        Public Shared ReadOnly Property msg_UserNotExists() As String
            Get
                Return ResourceManager.GetString("msg_UserNotExists", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Weight.
        '''</summary>
        Public Shared ReadOnly Property msg_Weight() As String
            Get
                Return ResourceManager.GetString("msg_Weight", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
