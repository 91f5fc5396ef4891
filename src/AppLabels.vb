''' <summary>
''' The user interface's strings.
''' </summary>
Friend Module AppLabels

    ''' <summary>
    ''' The three capture buttons' texts. A test compares the area button with "Define a custom
    ''' area", so changing a text here must be matched in the tests.
    ''' </summary>
    Public Const ScreenButtonText As String = "Capture full screen"
    Public Const AreaButtonText As String = "Define a custom area"
    Public Const WindowButtonText As String = "Capture active window"
    Public Const FormatLabelText As String = "Capture image and save as"
    Public Const OutputLabelText As String = "Output"
    Public Const OpenImageText As String = "Open the image in the default image viewer"
    Public Const CopyToClipboardText As String = "Copy to clipboard"
    ''' <summary>
    ''' Shown in parentheses after App_Activated_Title in the main window's title, which with the
    ''' defaults reads "Screen Capture (Not activated)".
    ''' </summary>
    Public Const NotActivated As String = "Not activated"
    Public Const BrowseFolderDescription As String = "Choose the folder for the captured images"
    Public Const WatermarkText As String = "Trial version - please activate"

    Public Const ActivationFormTitle As String = "Registration Screen (Recommended to Register)"
    Public Const ActivateButtonText As String = "Register"
    Public Const BuyNowButtonText As String = "Buy Now (Recommended)"
    Public Const ContinueButtonText As String = "Continue"
    Public Const ActivationMessage As String = "This copy is not activated. Captures carry a watermark until you register."
    Public Const TrialEditionText As String = "Trial Edition"
    Public Const ActivatedEditionText As String = "Normal Edition"
    ''' <summary>
    ''' Declared as WatermarkText, so the trial preview and the watermark always carry the same
    ''' words.
    ''' </summary>
    Public Const TrialPreviewText As String = WatermarkText

    Public Const Activate_Title As String = "Activate"
    Public Const Activate_Button_Activate As String = "Activate"
    Public Const Activate_Button_BuyNow As String = "Buy Now"
    Public Const Activate_Button_Cancel As String = "Cancel"
    Public Const Activate_Button_Close As String = "Close"
    Public Const Activate_ActivationCompleted As String = "Activation Completed"
    Public Const Activate_Thankyou As String = "Thank you"
    Public Const Activate_JustGetIt As String = "Please enter Activation Code"

    ''' <summary>
    ''' The overlay's size label reads ajn, the width, ajm, the height.
    ''' </summary>
    Public Const ajn As String = "Size: "
    ''' <summary>
    ''' For a 1920 by 1040 area the label reads "Size: 1920 x 1040", the exact form a capture test
    ''' compares against.
    ''' </summary>
    Public Const ajm As String = " x "

End Module
