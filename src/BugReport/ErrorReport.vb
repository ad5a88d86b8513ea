' Shows an error dialog with a title, an icon, the message and a stack trace that can be expanded
' or collapsed, and lets the user send the error through a ReportBug service. The parameterised
' constructor fills the fields and controls directly, while the properties keep each field and its
' control in step after construction. Sending reads the current user, domain and computer names
' and passes them along with ApplicationName, ErrorMessage and ErrorStack.
Option Explicit On
Imports BugReport.BugTracker

#Region "Error Report Class"
Partial Public Class ErrorReport

    ''' <summary>
    ''' Chooses the embedded image for picMsgPicture; Exclaim and any value outside the enum share
    ''' the same image.
    ''' </summary>
    Public Enum MessageImage
        Denied
        Exclaim
        Information
    End Enum

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Leaves every field Nothing, so callers set the properties afterwards; a height of 160 starts
    ''' the dialog with details hidden.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.Height = 160
    End Sub

    ''' <summary>
    ''' Assigns fields and controls directly rather than through the properties, so txtDetails shows
    ''' the stack without the prefix that the ErrorStack setter adds.
    ''' </summary>
    Public Sub New(ByVal message As String, ByVal title As String, ByVal stack As String, ByVal app As String, ByVal msgImage As MessageImage)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.Height = 160

        mMessage = message
        mTitle = title
        mStackTrace = stack
        mApplicationName = app
        mMessageImage = msgImage
        txtErrorMsg.Text = mMessage
        txtDetails.Text = mStackTrace
        Me.Text = mTitle

        ' Case Else covers numeric values outside the enum, for example CType(7, MessageImage),
        ' and falls back to the Exclaim image.
        Select Case msgImage
            Case MessageImage.Denied
                picMsgPicture.Image = My.Resources.Resources.explorer_exe_Ico64_ico_Ico1
            Case MessageImage.Exclaim
                picMsgPicture.Image = My.Resources.Resources.netplwiz_dll_Ico8_ico_Ico1
            Case MessageImage.Information
                picMsgPicture.Image = My.Resources.Resources.explorer_exe_Ico52_ico_Ico1
            Case Else
                picMsgPicture.Image = My.Resources.Resources.netplwiz_dll_Ico8_ico_Ico1
        End Select

    End Sub

    ''' <summary>
    ''' These backing fields are what btnSendBugReport_Click reads, through the properties, when it
    ''' builds the report.
    ''' </summary>
    Private mMessage As String
    Private mTitle As String
    Private mStackTrace As String
    Private mMessageImage As MessageImage
    Private mApplicationName As String

#End Region

    Private Sub ErrorReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Disposing the form releases it and its controls, so this instance cannot be shown again.
        Me.Dispose()
    End Sub

    Private Sub btnViewDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDetails.Click
        ' The button caption is the only record of the toggle state: 160 means collapsed and 300
        ' means expanded. Changing the caption text without changing this comparison would stop
        ' the toggle working.
        If btnViewDetails.Text = "View Details" Then
            ' Display the form with the details
            Me.Height = 300
            btnViewDetails.Text = "Hide Details"
        Else
            Me.Height = 160
            btnViewDetails.Text = "View Details"
        End If
    End Sub

    Private Sub btnSendBugReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendBugReport.Click

        Dim strLoginName As String
        Dim strUserDomain As String
        Dim strComputerName As String

        strLoginName = SystemInformation.UserName.ToString
        strUserDomain = SystemInformation.UserDomainName.ToString
        strComputerName = SystemInformation.ComputerName.ToString

        Dim service As New ReportBug()
        ' The call authenticates as the current Windows user.
        service.Credentials = System.Net.CredentialCache.DefaultCredentials
        Dim blnSuccess As Boolean

        blnSuccess = False
        ' Any exception shows the failure box and leaves blnSuccess False, so no success box
        ' appears. If Report returns False without throwing, no message is shown at all.
        Try
            blnSuccess = service.Report(strUserDomain, strLoginName, strComputerName, ApplicationName, ErrorMessage, ErrorStack)
        Catch
            MessageBox.Show("The error message was not sent.", "Submittal Failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        If blnSuccess Then
            MessageBox.Show("The error information was successfully sent.", "Submittal Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Public Property ErrorMessage() As String
        Get
            Return mMessage
        End Get
        Set(ByVal Value As String)
            mMessage = Value
            txtErrorMsg.Text = mMessage
        End Set
    End Property

    Public Property ErrorStack() As String
        Get
            Return mStackTrace
        End Get
        Set(ByVal Value As String)
            mStackTrace = Value
            ' Only the displayed text is trimmed and prefixed, and the getter returns the raw
            ' value. For example, "  in Main " displays as "An error occurred at in Main".
            txtDetails.Text = "An error occurred at " & Trim(mStackTrace)
        End Set
    End Property

    Public Property ErrorTitle() As String
        Get
            Return mTitle
        End Get
        Set(ByVal Value As String)
            mTitle = Value
            Me.Text = mTitle
        End Set
    End Property

    Public Property ErrorImage() As MessageImage
        Get
            Return mMessageImage
        End Get
        Set(ByVal Value As MessageImage)
            mMessageImage = Value
            ' Uses the same mapping as the constructor, so any image change must be made in both
            ' places.
            Select Case mMessageImage
                Case MessageImage.Denied
                    picMsgPicture.Image = My.Resources.Resources.explorer_exe_Ico64_ico_Ico1
                Case MessageImage.Exclaim
                    picMsgPicture.Image = My.Resources.Resources.netplwiz_dll_Ico8_ico_Ico1
                Case MessageImage.Information
                    picMsgPicture.Image = My.Resources.Resources.explorer_exe_Ico52_ico_Ico1
                Case Else
                    picMsgPicture.Image = My.Resources.Resources.netplwiz_dll_Ico8_ico_Ico1
            End Select
        End Set
    End Property

    Public Property ApplicationName() As String
        Get
            Return mApplicationName
        End Get
        Set(ByVal Value As String)
            ' Only stored; no control displays it, and it is sent as the application argument of
            ' the report.
            mApplicationName = Value
        End Set
    End Property

End Class
#End Region
