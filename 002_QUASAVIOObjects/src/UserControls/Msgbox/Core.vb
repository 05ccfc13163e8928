' Shows a custom message box and packs what the user entered into an immutable result object. The
' caller fills a MsgboxArgs, directly or through the short ShowDialog overload, and hands it to
' Form.MsgboxForm. When NonModalCallback is Nothing the form is shown modally, its input controls
' are read, and a cDialogResult is returned before the form is disposed. Otherwise the form is
' shown modelessly and Nothing is returned at once. The shared SharedElements.Objects.MDIForm
' decides whether a modeless box gets an owner window.
Namespace UserControls.Msgbox
    Public Class Core

        ''' <summary>
        ''' The private constructor stops instances from being created, so callers reach everything
        ''' through the Shared members and nested types.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Wraps the common arguments in a new MsgboxArgs and delegates to the other overload. The
        ''' optional defaults OKOnly and QuestionMark match the MsgboxArgs constructor, so omitting
        ''' them changes nothing. NonModalCallback stays Nothing on this path, so the call is always
        ''' modal and never returns Nothing.
        ''' </summary>
        Public Shared Function ShowDialog(ByVal prompt As String, Optional ByVal buttons As eButtons = eButtons.OKOnly, Optional ByVal image As eImages = eImages.QuestionMark, Optional ByVal title As String = Nothing) As cDialogResult

            Dim Args As New MsgboxArgs
            With Args
                .Prompt = prompt
                .Buttons = buttons
                .Images = image
                .Title = title
            End With

            ' Every setting this overload does not expose keeps its MsgboxArgs default: no extra
            ' boxes, no mouse jump, and a DefaultLookupID of -1.
            Return ShowDialog(Args)

        End Function

        ''' <summary>
        ''' The result is a filled cDialogResult for a modal box and Nothing for a modeless one.
        ''' Callers that set a callback must not read the return value.
        ''' </summary>
        Public Shared Function ShowDialog(ByVal Args As MsgboxArgs) As cDialogResult

            ' The form is built from Args before the branch, so both display modes start from the
            ' same configured instance.
            Dim MsgboxForm As Form.MsgboxForm = New Form.MsgboxForm(Args)
            ' The only thing that selects the display mode is whether a callback delegate is
            ' present. None of the Show flags affect this choice.
            If Args.NonModalCallback Is Nothing Then
                'View in modal form
                ShowForm(MsgboxForm)
                ' If returns Object, which is converted to Double here. The result is -1 when the
                ' numeric box is absent or its value is not numeric, so callers cannot tell that
                ' case apart from a typed -1.
                Dim dblNumericVal As Double = If(MsgboxForm.Txt_Numeric IsNot Nothing AndAlso IsNumeric(MsgboxForm.Txt_Numeric.Value), _
                                                        MsgboxForm.Txt_Numeric.Value, _
                                                        -1)
                ' The username, password and text values fall back to String.Empty only when the
                ' control does not exist. An existing empty box gives String.Empty as well, so the
                ' result never holds Nothing for these fields.
                Dim sUsername As String = If(MsgboxForm.Txt_UserName IsNot Nothing AndAlso MsgboxForm.Txt_UserName.Text <> String.Empty, _
                                              MsgboxForm.Txt_UserName.Text, _
                                              String.Empty)
                Dim sPassword As String = If(MsgboxForm.Txt_Password IsNot Nothing AndAlso MsgboxForm.Txt_Password.Text <> String.Empty, _
                                              MsgboxForm.Txt_Password.Text, _
                                              String.Empty)
                Dim sTextboxVal As String = If(MsgboxForm.Txt_Textbox IsNot Nothing AndAlso MsgboxForm.Txt_Textbox.Text <> String.Empty, _
                                                MsgboxForm.Txt_Textbox.Text, _
                                                String.Empty)
                ' On this path the lookup result is always String.Empty, whatever DefaultLookupID
                ' or Lookup_ReadonlyTextbox were set to. The form's DialogResult is passed in the
                ' button position.
                Dim ReturnArgs As cDialogResult = New cDialogResult(MsgboxForm.DialogResult, _
                                                                    String.Empty, _
                                                                    dblNumericVal, _
                                                                    sUsername, _
                                                                    sPassword, _
                                                                    sTextboxVal)
                ' Every control value has already been copied into locals and ReturnArgs, so
                ' disposing here does not affect the returned object. Moving Dispose above those
                ' reads would make them read from a disposed form.
                MsgboxForm.Dispose()

                Return ReturnArgs

            Else
                'View in non-modal form
                ShowNonModalForm(MsgboxForm)
                ' The form is neither disposed nor read here, because it stays open after Show
                ' returns.
                Return Nothing

            End If

        End Function

        ''' <summary>
        ''' ShowDialog blocks until the form closes. Hiding the taskbar entry and centring on the
        ''' screen are applied before it opens, because setting StartPosition after the form is
        ''' shown has no effect.
        ''' </summary>
        Private Shared Sub ShowForm(ByVal oForm As System.Windows.Forms.Form)
            With oForm
                .ShowInTaskbar = False
                .StartPosition = FormStartPosition.CenterScreen
            End With
            ' No owner is passed, so the modal box is not tied to the MDI form the way the
            ' modeless path is.
            oForm.ShowDialog()
        End Sub

        Private Shared Sub ShowNonModalForm(ByVal oform As System.Windows.Forms.Form)

            ' This depends on shared application state. With no MDI form registered, the box opens
            ' ownerless and centred on the screen. With one registered, it is owned by that form
            ' and centred on it.
            If SharedElements.Objects.MDIForm Is Nothing Then
                'Previously, the MSGBOX form was appearing imbedded within the parent forms of the invoking parent. Like superman emerging from a cloud, we give [The tool] its identity!
                With oform
                    .ShowInTaskbar = False
                    .StartPosition = FormStartPosition.CenterScreen
                End With
                oform.Show()
            Else
                With oform
                    .ShowInTaskbar = False
                    .StartPosition = FormStartPosition.CenterParent
                End With
                ' Passing the MDI form as owner keeps the box above it and makes CenterParent
                ' refer to that form.
                oform.Show(SharedElements.Objects.MDIForm)
            End If

        End Sub

#Region "Sub-classes"

        ''' <summary>
        ''' An immutable snapshot of one dialog outcome. Every field is set once in the constructor
        ''' and exposed only through read-only properties.
        ''' </summary>
        Public Class cDialogResult
            Private m_eDialogResult As eDialogResult
            Private m_sLookupID As String
            Private m_dblNumericVal As Double
            Private m_sUsername As String
            Private m_sPassword As String
            Private m_sTextboxVal As String
            ''' <summary>
            ''' NumericVal carries -1 when the numeric box was absent or not numeric. The string
            ''' fields are never Nothing when built by ShowDialog.
            ''' </summary>
            Public Sub New(ByVal Button As eDialogResult, ByVal LookupID As String, ByVal NumericVal As Double, ByVal Username As String, ByVal Password As String, ByVal TextBoxVal As String)
                m_eDialogResult = Button
                m_sLookupID = LookupID
                m_dblNumericVal = NumericVal
                m_sUsername = Username
                m_sPassword = Password
                m_sTextboxVal = TextBoxVal
            End Sub
            Public ReadOnly Property TextboxVal() As String
                Get
                    Return m_sTextboxVal
                End Get
            End Property
            Public ReadOnly Property Username() As String
                Get
                    Return m_sUsername
                End Get
            End Property
            Public ReadOnly Property Password() As String
                Get
                    Return m_sPassword
                End Get
            End Property
            Public ReadOnly Property NumericVal() As Double
                Get
                    Return m_dblNumericVal
                End Get
            End Property
            Public ReadOnly Property Button() As Msgbox.Core.eDialogResult
                Get
                    Return m_eDialogResult
                End Get
            End Property
            ''' <summary>
            ''' Returns the value passed as LookupID, which ShowDialog always passes as
            ''' String.Empty.
            ''' </summary>
            Public ReadOnly Property LookupResult() As String
                Get
                    Return m_sLookupID
                End Get
            End Property
        End Class

        ''' <summary>
        ''' A mutable bag of display options read by MsgboxForm. Its constructor sets the defaults
        ''' that the short ShowDialog overload relies on.
        ''' </summary>
        Public Class MsgboxArgs
            Private m_oButtonCaptions As ButtonCaptionArgs
            Private m_sPrompt As String
            Private m_eButtons As eButtons
            Private m_eImages As eImages
            Private m_sTitle As String
            Private m_eJumpMouseToButton As eJumpMouseToButton
            Private m_bLookup_ReadonlyTextbox As Boolean
            ''' <summary>
            ''' DefaultLookupID starts at -1, not 0, and the read-only lookup textbox flag starts
            ''' True.
            ''' </summary>
            Private m_iDefaultLookupID As Integer
            ''' <summary>
            ''' When this is left as Nothing the box is modal. Setting any delegate switches
            ''' ShowDialog to the modeless path.
            ''' </summary>
            Private m_delNonModalCallback As del_DisplayNonModalCallback
            Private m_bShowNumericBox As Boolean
            Private m_dblNumericBoxDefaultVal As Double
            Private m_sNumericBoxFormat As String
            Private m_bShowUsernamePassword As Boolean
            Private m_bShowTextBox As Boolean

            ''' <summary>
            ''' Prompt and Title are not assigned here, so they stay Nothing until set.
            ''' </summary>
            Public Sub New()
                m_oButtonCaptions = New ButtonCaptionArgs
                m_eButtons = eButtons.OKOnly
                ' This is set explicitly because QuestionMark is the fourth member (value 3) of
                ' eImages. A bare enum default would give Exclamation (value 0).
                m_eImages = eImages.QuestionMark
                m_eJumpMouseToButton = eJumpMouseToButton.DontMoveMouse
                m_bLookup_ReadonlyTextbox = True
                m_iDefaultLookupID = -1
                m_delNonModalCallback = Nothing
                m_bShowNumericBox = False
                m_dblNumericBoxDefaultVal = 0
                m_sNumericBoxFormat = "0"
                m_bShowUsernamePassword = False
                m_bShowTextBox = False
            End Sub

            Public Property Lookup_ReadonlyTextbox() As Boolean
                Get
                    Return m_bLookup_ReadonlyTextbox
                End Get
                Set(ByVal Value As Boolean)
                    m_bLookup_ReadonlyTextbox = Value
                End Set
            End Property

            ''' <summary>
            ''' All captions start as String.Empty, not Nothing. Any check on whether a caption was
            ''' supplied needs to compare against the empty string.
            ''' </summary>
            Public Class ButtonCaptionArgs
                Private m_sYes, m_sNo, m_sCancel, m_sOk As String
                Public Sub New()
                    m_sYes = String.Empty
                    m_sNo = String.Empty
                    m_sCancel = String.Empty
                    m_sOk = String.Empty
                End Sub
                Public Property OkCaption() As String
                    Get
                        Return m_sOk
                    End Get
                    Set(ByVal Value As String)
                        m_sOk = Value
                    End Set
                End Property
                Public Property CancelCaption() As String
                    Get
                        Return m_sCancel
                    End Get
                    Set(ByVal Value As String)
                        m_sCancel = Value
                    End Set
                End Property
                Public Property NoCaption() As String
                    Get
                        Return m_sNo
                    End Get
                    Set(ByVal Value As String)
                        m_sNo = Value
                    End Set
                End Property
                Public Property YesCaption() As String
                    Get
                        Return m_sYes
                    End Get
                    Set(ByVal Value As String)
                        m_sYes = Value
                    End Set
                End Property
            End Class

            ''' <summary>
            ''' There is no setter, so callers change captions on the one instance created in the
            ''' constructor, for example Args.ButtonCaptions.OkCaption = "Save".
            ''' </summary>
            Public ReadOnly Property ButtonCaptions() As ButtonCaptionArgs
                Get
                    Return m_oButtonCaptions
                End Get
            End Property
            Public Property ShowTextBox() As Boolean
                Get
                    Return m_bShowTextBox
                End Get
                Set(ByVal Value As Boolean)
                    m_bShowTextBox = Value
                End Set
            End Property
            Public Property ShowUsernamePassword() As Boolean
                Get
                    Return m_bShowUsernamePassword
                End Get
                Set(ByVal Value As Boolean)
                    m_bShowUsernamePassword = Value
                End Set
            End Property
            Public Property ShowNumericBox() As Boolean
                Get
                    Return m_bShowNumericBox
                End Get
                Set(ByVal Value As Boolean)
                    m_bShowNumericBox = Value
                End Set
            End Property
            Public Property NumericBoxDefaultVal() As Double
                Get
                    Return m_dblNumericBoxDefaultVal
                End Get
                Set(ByVal Value As Double)
                    m_dblNumericBoxDefaultVal = Value
                End Set
            End Property
            Public Property NumericBoxFormat() As String
                Get
                    Return m_sNumericBoxFormat
                End Get
                Set(ByVal Value As String)
                    m_sNumericBoxFormat = Value
                End Set
            End Property
            Public Property Prompt() As String
                Get
                    Return m_sPrompt
                End Get
                Set(ByVal Value As String)
                    m_sPrompt = Value
                End Set
            End Property
            Public Property Buttons() As eButtons
                Get
                    Return m_eButtons
                End Get
                Set(ByVal Value As eButtons)
                    m_eButtons = Value
                End Set
            End Property
            Public Property Images() As eImages
                Get
                    Return m_eImages
                End Get
                Set(ByVal Value As eImages)
                    m_eImages = Value
                End Set
            End Property
            Public Property Title() As String
                Get
                    Return m_sTitle
                End Get
                Set(ByVal Value As String)
                    m_sTitle = Value
                End Set
            End Property
            Public Property MoveMouseToButton() As eJumpMouseToButton
                Get
                    Return m_eJumpMouseToButton
                End Get
                Set(ByVal Value As eJumpMouseToButton)
                    m_eJumpMouseToButton = Value
                End Set
            End Property
            ''' <summary>
            ''' Assigning Nothing here later puts a box back into modal mode.
            ''' </summary>
            Public Property NonModalCallback() As del_DisplayNonModalCallback
                Get
                    Return m_delNonModalCallback
                End Get
                Set(ByVal Value As del_DisplayNonModalCallback)
                    m_delNonModalCallback = Value
                End Set
            End Property
            Public Property DefaultLookupID() As Integer
                Get
                    Return m_iDefaultLookupID
                End Get
                Set(ByVal Value As Integer)
                    m_iDefaultLookupID = Value
                End Set
            End Property

        End Class

#End Region

#Region "Enumerations"

        ''' <summary>
        ''' The members take the implicit values 0 to 4 in order, so Ok is 0 and UserClosedForm is
        ''' 4.
        ''' </summary>
        Public Enum eDialogResult
            Ok
            Yes
            No
            Cancel
            UserClosedForm
        End Enum

        Public Enum eJumpMouseToButton
            DontMoveMouse
            Ok
            Yes
            No
            Cancel
        End Enum

        ''' <summary>
        ''' Stop and Error are bracketed because they are Visual Basic keywords. QuestionMark is
        ''' value 3.
        ''' </summary>
        Public Enum eImages
            Exclamation
            Warning
            [Stop]
            QuestionMark
            [Error]
            None
        End Enum

        Public Enum eButtons
            OKOnly
            YesNo
            OkCancel
            YesNoCancel
        End Enum

#End Region

#Region "Delegates"

        ''' <summary>
        ''' Has the same signature that cDialogResult values are built for, giving a modeless box a
        ''' way to pass its outcome back, since ShowDialog returns Nothing in that mode.
        ''' </summary>
        Public Delegate Sub del_DisplayNonModalCallback(ByVal o As cDialogResult)

#End Region

    End Class
End Namespace
