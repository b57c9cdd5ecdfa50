' Lets the user edit an existing SAP parameter or create a new one, optionally filling the screen,
' program, field and value from whichever SAP GUI control gets focus. ShowDialog and Show both
' rebuild the type list, load the fields from the parameter or from placeholders, then call
' refreshlabels to set which inputs are visible. Loading the form opens the SAP connection and
' subscribes to focus changes, and each closing path unsubscribes and closes it again. ShowDialog
' copies the fields back after the modal dialog ends. With Show, ButtonSave_Click copies and saves
' them.
Imports System.Reflection
Imports SAPFEWSELib

Public Class FormParameterAlter
    Private _parameter As clsParameter = Nothing
    ''' <summary>
    ''' Stays True unless ButtonSave_Click runs, so closing the window any other way makes
    ''' ShowDialog return Nothing.
    ''' </summary>
    Private _canceled As Boolean = True
    Private sapSession As GuiSession = Nothing
    Private mySAP As clsSap = Nothing
    ''' <summary>
    ''' Set only by Show; it makes ButtonSave_Click write the fields into _parameter and persist it,
    ''' because a non-modal Show returns before the user can press Save.
    ''' </summary>
    Private _show As Boolean = False

    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Edit existing or create new parameter.
    ''' </summary>
    ''' <param name="pParameter">the existing object to edit; not used if pNewParameter is True</param>
    ''' <param name="pNewParameter">if True, a new object will be created</param>
    ''' <returns>the edited parameter if saved, otherwise Nothing</returns>
    Public Function ShowDialog(pParameter As clsParameter, Optional pNewParameter As Boolean = False) As clsParameter
        ' The list is cleared first so that reusing the same form instance does not add each enum
        ' value twice.
        ComboBoxParameterType.Items.Clear()
        For Each parameterType As Object In [Enum].GetValues(GetType(clsParameter.ParameterTypes))
            ComboBoxParameterType.Items.Add(parameterType)
        Next

        'load or create new parameter to fetch the changes
        If Not pNewParameter Then
            If Not IsNothing(pParameter) Then
                _parameter = pParameter

                'load default values
                ComboBoxParameterType.SelectedItem = _parameter.ParameterType
                RichTextBoxParameterName.Text = _parameter.ParameterName
                RichTextBoxParameterField.Text = _parameter.Field
                RichTextBoxDynPro.Text = _parameter.ParameterDynpro
                RichTextBoxProgram.Text = _parameter.ParameterProgram
                ' ShowDialog starts with the stored value, so the returned ParameterValue keeps it
                ' unless a new value is typed or captured from SAP.
                TextBoxValue.Text = _parameter.ParameterValue
                RichTextBoxComment.Text = _parameter.Comment
            End If
        Else
            'insert default value
            ComboBoxParameterType.SelectedItem = clsParameter.ParameterTypes.Dynpro
            _parameter = New clsParameter
            XmlObject(Of clsParameter).LoadAll()

            RichTextBoxParameterName.Text = "Please enter the Parameter Name."
            RichTextBoxParameterField.Text = "Please enter the Parameter Id."
            RichTextBoxDynPro.Text = "Please enter the SAP Screen Number."
            RichTextBoxProgram.Text = "Please enter the SAP Program Name."
            TextBoxValue.Text = ""
            RichTextBoxComment.Text = "Created " + Now.ToString("HH:mm:ss dd.MM.yyyy")
        End If

        'reset visibility
        ComboBoxParameterType.Invalidate()
        ' For a Memory parameter this clears the screen and field boxes that were just loaded, and
        ' sets the program box to a fixed label, so those values are replaced on save.
        refreshlabels()

        'wait for dialog result
        _canceled = True
        MyBase.ShowDialog()

        'return result
        If Not IsNothing(_parameter) And Not _canceled Then
            _parameter.ParameterName = RichTextBoxParameterName.Text
            _parameter.Field = RichTextBoxParameterField.Text
            _parameter.ParameterDynpro = RichTextBoxDynPro.Text
            _parameter.ParameterProgram = RichTextBoxProgram.Text
            _parameter.ParameterValue = TextBoxValue.Text
            _parameter.Comment = RichTextBoxComment.Text
            _parameter.ParameterType = ComboBoxParameterType.SelectedItem
            Return _parameter
        Else
            Return Nothing
        End If
    End Function

    Public Function Show(pParameter As clsParameter, Optional pNewParameter As Boolean = False) As clsParameter
        _show = True
        ComboBoxParameterType.Items.Clear()
        For Each parameterType As Object In [Enum].GetValues(GetType(clsParameter.ParameterTypes))
            ComboBoxParameterType.Items.Add(parameterType)
        Next

        'load or create new parameter to fetch the changes
        If Not pNewParameter Then
            If Not IsNothing(pParameter) Then
                _parameter = pParameter

                'load default values
                ComboBoxParameterType.SelectedItem = _parameter.ParameterType
                RichTextBoxParameterName.Text = _parameter.ParameterName
                RichTextBoxParameterField.Text = _parameter.Field
                RichTextBoxDynPro.Text = _parameter.ParameterDynpro
                RichTextBoxProgram.Text = _parameter.ParameterProgram
                TextBoxValue.Text = _parameter.ParameterValue
                RichTextBoxComment.Text = _parameter.Comment
            End If
        Else
            'insert default value
            _parameter = New clsParameter
            XmlObject(Of clsParameter).LoadAll()
            ComboBoxParameterType.SelectedItem = clsParameter.ParameterTypes.Dynpro
            RichTextBoxParameterName.Text = "Please enter the Parameter Name."
            RichTextBoxParameterField.Text = "Please enter the Parameter Id."
            RichTextBoxDynPro.Text = "Please enter the SAP Screen Number."
            RichTextBoxProgram.Text = "Please enter the SAP Program Name."
            TextBoxValue.Text = ""
            RichTextBoxComment.Text = "Created " + Now.ToString("HH:mm:ss dd.MM.yyyy")
        End If

        'reset visibility
        ComboBoxParameterType.Invalidate()
        refreshlabels()

        ' Show is non-modal and returns at once, so the result below reflects the fields and
        ' _canceled as they are at that moment, not after the user saves.
        MyBase.Show()

        'return result
        If Not IsNothing(_parameter) And Not _canceled Then
            _parameter.ParameterName = RichTextBoxParameterName.Text
            _parameter.Field = RichTextBoxParameterField.Text
            _parameter.ParameterDynpro = RichTextBoxDynPro.Text
            _parameter.ParameterProgram = RichTextBoxProgram.Text
            _parameter.ParameterValue = TextBoxValue.Text
            _parameter.Comment = RichTextBoxComment.Text
            _parameter.ParameterType = ComboBoxParameterType.SelectedItem
            Return _parameter
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Load runs the first time the form is shown, so the SAP connection and focus subscription
    ''' exist only while the form is open.
    ''' </summary>
    Private Sub FormParameterAlter_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        mySAP = New clsSap()
        mySAP.connectSAP()
        AddHandler mySAP.newFocusedControlEvent, AddressOf NewFocusedControlEvent_handler
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        RemoveHandler mySAP.newFocusedControlEvent, AddressOf NewFocusedControlEvent_handler
        mySAP.closeSAP()
        _canceled = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also covers closing through the window's close box, which passes neither button; after a
    ''' button's Me.Close this repeats the unsubscribe and closeSAP.
    ''' </summary>
    Private Sub FormParameterAlter_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        RemoveHandler mySAP.newFocusedControlEvent, AddressOf NewFocusedControlEvent_handler
        mySAP.closeSAP()
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        RemoveHandler mySAP.newFocusedControlEvent, AddressOf NewFocusedControlEvent_handler
        mySAP.closeSAP()
        ' Only in Show mode is the parameter saved here; in ShowDialog mode the caller gets the
        ' copied values from ShowDialog instead.
        If _show Then
            _parameter.ParameterName = RichTextBoxParameterName.Text
            _parameter.Field = RichTextBoxParameterField.Text
            _parameter.ParameterDynpro = RichTextBoxDynPro.Text
            _parameter.ParameterProgram = RichTextBoxProgram.Text
            _parameter.ParameterValue = TextBoxValue.Text
            _parameter.Comment = RichTextBoxComment.Text
            _parameter.ParameterType = ComboBoxParameterType.SelectedItem
            _parameter.ParameterValue = TextBoxValue.Text
            XmlObject(Of clsParameter).Save(_parameter)
        End If
        ' Raised for both Show and ShowDialog, before the form closes, so listeners can refresh
        ' while the parameter already holds the new values in Show mode.
        RaiseEvent ItemChanged(Me, EventArgs.Empty)
        _canceled = False
        Me.Close()
    End Sub

    Private Function GetTypeName(comObject As Object) As String
        Dim asm As Assembly
        Dim comTypeName = TypeName(comObject)

        For Each asm In AppDomain.CurrentDomain.GetAssemblies
            For Each typ In asm.GetTypes
                If CType(comObject, Type) IsNot Nothing Then
                    Return typ.Name
                End If
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Called when SAP reports a newly focused control; it overwrites the screen, program, value
    ''' and name boxes with that control's data.
    ''' </summary>
    Private Sub NewFocusedControlEvent_handler(sender As Object, session As GuiSession, controlComponent As GuiVComponent)

        ' Invoke runs the updates on the thread that created the form, as WinForms controls must
        ' not be changed from the thread that raises the SAP event.
        Me.Invoke(Sub()
                      'fill new parameters
                      RichTextBoxDynPro.Text = session.Info.ScreenNumber
                      RichTextBoxProgram.Text = session.Info.Program
                      TextBoxValue.Text = controlComponent.Text

                      RichTextBoxParameterName.Text = controlComponent.Name
                      If Not String.IsNullOrEmpty(controlComponent.Id) Then
                          'split 
                          Dim temp As String = "wnd[0]"
                          ' For an Id such as "/app/con[0]/ses[0]/wnd[0]/usr/txtX" the split gives
                          ' "/app/con[0]/ses[0]/" and "/usr/txtX", so the field becomes
                          ' "wnd[0]/usr/txtX" and the name "txtX". If the Id has no "wnd[0]", the
                          ' last element is the whole Id, which is then prefixed with "wnd[0]".
                          Dim splitArray As String() =
                                  controlComponent.Id.Split(New String() {temp}, StringSplitOptions.None)
                          If Not IsNothing(splitArray) Then
                              ' An Id ending in "wnd[0]" leaves an empty last element, so the
                              ' field box keeps its old text and the name stays
                              ' controlComponent.Name.
                              If Not String.IsNullOrEmpty(splitArray.LastOrDefault()) Then
                                  RichTextBoxParameterField.Text = temp + splitArray.LastOrDefault()
                                  RichTextBoxParameterName.Text = splitArray.LastOrDefault().Split("/"c).ToList().LastOrDefault()
                              End If
                          End If
                      End If

                  End Sub)

    End Sub

    Private Function GetLastString(pString As String) As String
        Dim temp As String() = pString.Split("/"c)
        Dim templist As List(Of String) = temp.ToList()
        Return templist.LastOrDefault
    End Function

    Private Sub ComboBoxParameterType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxParameterType.SelectedIndexChanged
        refreshlabels()
    End Sub

    ''' <summary>
    ''' Sets the visible inputs for the selected type. Dynpro shows the screen, program, field and
    ''' comment boxes and makes the value read-only, so it comes from SAP. Memory hides them and
    ''' makes the value editable as a default. Any other selection leaves the layout unchanged.
    ''' </summary>
    Private Sub refreshlabels()
        Select Case ComboBoxParameterType.SelectedItem
            Case clsParameter.ParameterTypes.Dynpro
                LabelDynPro.Visible = True
                RichTextBoxDynPro.Visible = True

                LabelProgram.Visible = True
                RichTextBoxProgram.Visible = True

                TextBoxValue.ReadOnly = True
                LabelValue.Text = "Value"

                LabelComment.Visible = True
                RichTextBoxComment.Visible = True
                RichTextBoxParameterField.Visible = True
                LabelParameterField.Visible = True

            Case clsParameter.ParameterTypes.Memory
                LabelDynPro.Visible = False
                RichTextBoxDynPro.Visible = False

                LabelProgram.Visible = False
                RichTextBoxProgram.Visible = False

                TextBoxValue.ReadOnly = False

                LabelComment.Visible = False
                RichTextBoxComment.Visible = False
                RichTextBoxParameterField.Visible = False
                LabelParameterField.Visible = False

                ' These cleared and fixed texts are what Save writes back for a Memory parameter,
                ' since the save code copies every box regardless of visibility.
                RichTextBoxDynPro.Text = ""
                RichTextBoxParameterField.Text = ""
                RichTextBoxProgram.Text = "Memory Parameter"

                LabelValue.Text = "Default Value"
        End Select
    End Sub
End Class
