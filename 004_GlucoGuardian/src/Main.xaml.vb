Imports System.Collections.ObjectModel
Imports System.Globalization
Imports System.Configuration
Imports System.Windows
Imports System.Windows.Controls
Imports Telerik.Windows.Controls
Imports Telerik.Windows.Controls.TransitionEffects

Imports GlucoGuardian.Business.Logic.Objects



''' <summary>
''' Interaction logic for Main.xaml
''' </summary>
Partial Public Class MainWindow
    Inherits Window

#Region "Atributes"
    ''' <summary>
    ''' The transition controls and the lists below are Shared so that pages and the Shared
    ''' navigation methods can reach them without a reference to the window instance.
    ''' </summary>
    Public Shared mainMenuTransition As RadTransitionControl = New RadTransitionControl()
    Public Shared mainContentTransition As RadTransitionControl = New RadTransitionControl()

    Public Shared lstPeriods As New ObservableCollection(Of GG_periods)()
    Public Shared lstRanges As New ObservableCollection(Of GG_ranges)()
    Public Shared logedUser As New GG_users()
    ''' <summary>
    ''' GetVariable searches this list, so configuration values can be read only after the list has
    ''' been filled.
    ''' </summary>
    Public Shared userConfig As New List(Of GG_configuration)()
    Public Shared obj_DAO As New GlucoGuardian_DAO.DAO()

#End Region

    Public Sub New()
        Try
            InitializeComponent()
            ' The theme is set right after InitializeComponent, so the controls of the pages
            ' loaded later use it.
            Telerik.Windows.Controls.StyleManager.ApplicationTheme = New Office_SilverTheme()

            My.Resources.Resource.Culture = New CultureInfo(ConfigurationManager.AppSettings("Language"))

            ' The service location is set here, before any DAO call, because both the pages and
            ' SaveLog go through that DAO.
            GlucoGuardian_DAO.DAO.SetWebService(ConfigurationManager.AppSettings("WCFLocation"))


        Catch ex As Exception
            Call ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try

    End Sub

    Private Sub Main_Loaded(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles Me.Loaded

        ' The user id is set before the Try, so it is in place for SaveLog even when a later step
        ' throws.
        logedUser.USE_id_user = 1
        Try
            Dim execAssembly As Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            Dim assemblyVersion As Version = execAssembly.GetName().Version()
            Me.Title = "Gluco Guardian - " & assemblyVersion.Major & "." & assemblyVersion.Minor & "." & assemblyVersion.Build


            ' Only the content area gets a one-second slide-and-zoom effect, and the menu keeps
            ' the control's default transition.
            mainContentTransition.Duration = New TimeSpan(0, 0, 1)
            mainContentTransition.Transition = New SlideAndZoomTransition()
            ' ChangeMainMenu and ChangeContent only set the content of these controls, so they
            ' show nothing until the controls are added to the canvases here.
            canMainMenu.Children.Add(mainMenuTransition)
            canMainContent.Children.Add(mainContentTransition)

            ChangeMainMenu("Login.xaml")
            ChangeContent("Home.xaml")

        Catch ex As Exception
            Call ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try

    End Sub

    ''' <summary>
    ''' A new Frame is built on each call and takes the transition control's current size; replacing
    ''' Content is what makes the control animate from the old page to the new one.
    ''' </summary>
    Public Shared Sub ChangeMainMenu(ByVal xaml As String)

        Try
            ' The path is resolved relative to the application, and a string that is not a valid
            ' relative URI throws and is reported through ExceptionManagement.
            Dim uriToNavigate As New Uri(xaml, UriKind.Relative)
            Dim frame1 As New Frame()
            frame1.Source = uriToNavigate
            frame1.Width = mainMenuTransition.Width
            frame1.Height = mainMenuTransition.Height


            mainMenuTransition.Content = frame1

        Catch ex As Exception
            Call ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Does the same as ChangeMainMenu, but for the content area.
    ''' </summary>
    Public Shared Sub ChangeContent(ByVal xaml As String)

        Try
            Dim uriToNavigate As New Uri(xaml, UriKind.Relative)
            Dim frame1 As New Frame()
            frame1.Source = uriToNavigate
            frame1.Width = mainContentTransition.Width
            frame1.Height = mainContentTransition.Height

            mainContentTransition.Content = frame1

        Catch ex As Exception
            Call ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try


    End Sub

    Public Shared Sub ShowMessage(ByVal strMessage As String)
        Try
            RadWindow.Alert(strMessage)

        Catch ex As Exception
            Call ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
    End Sub


    ''' <summary>
    ''' The first entry that matches both section and variable is used. When nothing matches,
    ''' ElementAtOrDefault gives Nothing, ?. passes Nothing on, and If turns it into "". A stored
    ''' Nothing value also gives "".
    ''' </summary>
    Public Shared Function GetVariable(strSection As String, strVariable As String) As String
        Dim strValue As String = ""
        Try
            strValue = If((From cfg In userConfig _
                        Where cfg.CFG_section = strSection And cfg.CFG_variable = strVariable _
                        Select cfg).ElementAtOrDefault(0)?.CFG_value, "")

        Catch ex As Exception
            Call ExceptionManagement(System.Reflection.MethodBase.GetCurrentMethod.Name.ToString, ex)
        End Try
        Return strValue
    End Function


    Private Sub Main_Unloaded(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles Me.Unloaded

        End

    End Sub

    ''' <summary>
    ''' The error is reported in a fixed order: first to the console, then to the user, and last to
    ''' the database log. The log comes last so the first two still happen if logging fails.
    ''' </summary>
    Public Shared Sub ExceptionManagement(ByVal strMethod As String, ByVal exc As Exception)
        Console.WriteLine(strMethod + ": " + exc.Message)
        ShowMessage(strMethod + ": " + exc.Message)
        Try
            SaveLog(strMethod, exc.Message)
        Catch
            ' The log is written through the database or service that may have failed; the
            ' message has been shown already.
        End Try
    End Sub

    Public Shared Sub SaveLog(ByVal strMethod As String, ByVal strMessage As String)
        ' Quotes in the method name, machine name and message are turned into acute accents so
        ' they cannot close the SQL string literals. The time uses the pattern yyyyMMdd HH:mm:ss.
        GlucoGuardian_DAO.DAO.ExecuteSQL("INSERT INTO GG_logs (USE_id_user,LOG_type,LOG_method,LOG_computer,LOG_description,LOG_date) " _
            & "VALUES(" &
            logedUser.USE_id_user & ",'Gluco Guardian','" & Replace(strMethod, "'", "´") & "','" & Replace(Environment.MachineName.ToString(), "'", "´") & "','" &
            Replace(strMessage, "'", "´") & "','" & Format(Now, "yyyyMMdd HH:mm:ss") & "')")
    End Sub

    Public Enum UserType
        ADMIN
        ENDOCRINE
        LAB
        MANAGER
    End Enum

End Class
