' The desktop program's strings (Resource.resx). Public and in the CLR namespace My.Resources, so that
' the pages' XAML reaches them as {x:Static my:Resource.X}; Culture follows the Language setting.
Namespace Global.My.Resources

    ''' <summary>
    ''' Holds only shared members, so callers never create an instance. It is not NotInheritable
    ''' because the My.Resources.Resource class further down derives from it to expose the same
    ''' properties inside the root namespace.
    ''' </summary>
    Public Class Resource

        ''' <summary>
        ''' Created on the first read of ResourceManager and then reused by every string property,
        ''' so the resource lookup is built once and shared by all pages.
        ''' </summary>
        Private Shared resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' Nothing until Culture is assigned. Every getter below passes it to GetString, and a
        ''' Nothing culture makes ResourceManager use the current thread's UI culture.
        ''' </summary>
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' ReferenceEquals tests the shared field against Nothing directly, so the manager
                ' is built only when no earlier call has stored one.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' The base name must equal the manifest name of the embedded Resource.resx,
                    ' root namespace included, or each GetString call throws
                    ' MissingManifestResourceException. Lookups for other cultures fall back to
                    ' the neutral strings compiled into this assembly.
                    resourceMan = New Global.System.Resources.ResourceManager("GlucoGuardian.Resource", GetType(Resource).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' Setting a culture changes only strings read afterwards. XAML that used x:Static already
        ''' holds its text, so pages loaded earlier keep the old language until they are loaded
        ''' again.
        ''' </summary>
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        ''' <summary>
        ''' Each property below reads the key that equals its own name, using the current culture.
        ''' GetString returns Nothing when neither that culture nor its fallbacks define the key, so
        ''' a renamed key shows up as missing text at run time rather than as a compile error.
        ''' </summary>
        Public Shared ReadOnly Property msg_ActiveFilters() As String
            Get
                Return ResourceManager.GetString("msg_ActiveFilters", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_Analyzer() As String
            Get
                Return ResourceManager.GetString("msg_Analyzer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_AreYouSure() As String
            Get
                Return ResourceManager.GetString("msg_AreYouSure", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_Average() As String
            Get
                Return ResourceManager.GetString("msg_Average", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_Control() As String
            Get
                Return ResourceManager.GetString("msg_Control", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_Date() As String
            Get
                Return ResourceManager.GetString("msg_Date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_EndDate() As String
            Get
                Return ResourceManager.GetString("msg_EndDate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_EndHour() As String
            Get
                Return ResourceManager.GetString("msg_EndHour", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' Used as the tooltip of the single pie series in ChartService when currentType is
        ''' "ERROR".
        ''' </summary>
        Public Shared ReadOnly Property msg_Errors() As String
            Get
                Return ResourceManager.GetString("msg_Errors", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' ChartGlobal uses this both as the chart title and as the start of the legend title,
        ''' followed by the test name in brackets.
        ''' </summary>
        Public Shared ReadOnly Property msg_Global() As String
            Get
                Return ResourceManager.GetString("msg_Global", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_High() As String
            Get
                Return ResourceManager.GetString("msg_High", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_Hour() As String
            Get
                Return ResourceManager.GetString("msg_Hour", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_Level() As String
            Get
                Return ResourceManager.GetString("msg_Level", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' Shown by the login page when no active user matches the typed login and password,
        ''' including when the lookup returns no users at all.
        ''' </summary>
        Public Shared ReadOnly Property msg_LoginError() As String
            Get
                Return ResourceManager.GetString("msg_LoginError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_Low() As String
            Get
                Return ResourceManager.GetString("msg_Low", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_NameError() As String
            Get
                Return ResourceManager.GetString("msg_NameError", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' Set as the chart area's NoDataString when the results grid is empty, and also passed to
        ''' GG_charts for the charts it draws.
        ''' </summary>
        Public Shared ReadOnly Property msg_NoData() As String
            Get
                Return ResourceManager.GetString("msg_NoData", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_Operator() As String
            Get
                Return ResourceManager.GetString("msg_Operator", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_PasswordError() As String
            Get
                Return ResourceManager.GetString("msg_PasswordError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_Patient() As String
            Get
                Return ResourceManager.GetString("msg_Patient", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_PatientID() As String
            Get
                Return ResourceManager.GetString("msg_PatientID", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_PeriodExists() As String
            Get
                Return ResourceManager.GetString("msg_PeriodExists", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' Every property performs a fresh lookup on each read, so storing a result in a field
        ''' would keep it in the culture that applied at that moment.
        ''' </summary>
        Public Shared ReadOnly Property msg_PeriodsMax() As String
            Get
                Return ResourceManager.GetString("msg_PeriodsMax", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_QCRanges() As String
            Get
                Return ResourceManager.GetString("msg_QCRanges", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_RangeExists() As String
            Get
                Return ResourceManager.GetString("msg_RangeExists", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_RangesMax() As String
            Get
                Return ResourceManager.GetString("msg_RangesMax", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_Reactive() As String
            Get
                Return ResourceManager.GetString("msg_Reactive", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_RecipientError() As String
            Get
                Return ResourceManager.GetString("msg_RecipientError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_Result() As String
            Get
                Return ResourceManager.GetString("msg_Result", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_Results() As String
            Get
                Return ResourceManager.GetString("msg_Results", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' ChartService puts this before the chosen service's name in its title, and ChartGlobal
        ''' puts it before each service's name, with a colon, in that series' tooltip.
        ''' </summary>
        Public Shared ReadOnly Property msg_Service() As String
            Get
                Return ResourceManager.GetString("msg_Service", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_StartDate() As String
            Get
                Return ResourceManager.GetString("msg_StartDate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_StartHour() As String
            Get
                Return ResourceManager.GetString("msg_StartHour", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_SubjectError() As String
            Get
                Return ResourceManager.GetString("msg_SubjectError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property msg_Total() As String
            Get
                Return ResourceManager.GetString("msg_Total", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' Unlike the other keys this one has no msg_ prefix. The property name and the key string
        ''' must still match exactly for the lookup to find a value.
        ''' </summary>
        Public Shared ReadOnly Property pnlHeader() As String
            Get
                Return ResourceManager.GetString("pnlHeader", resourceCulture)
            End Get
        End Property

    End Class

End Namespace

Namespace My.Resources

    ''' <summary>
    ''' The same strings where the program's code looks for them: inside the root namespace, My is
    ''' GlucoGuardian.My, so My.Resources.Resource.X reaches the class above through this one.
    ''' </summary>
    Public Class Resource
        Inherits Global.My.Resources.Resource
    End Class

End Namespace
