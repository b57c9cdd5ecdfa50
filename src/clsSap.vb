' Attaches to a running SAP GUI through its scripting engine, picks one connection and one
' session, and passes the session's focus changes on to listeners. connectSAP goes from the
' GetObject result to the scripting engine, then to its connections and sessions. When there is
' exactly one connection with one session it takes them directly. Otherwise a chooser dialog
' returns an id path, which SetSapConnectionAndSession parses with GetStringNumberFromString.
' sapGUI and sapSession are declared WithEvents, so each assignment moves the Handles
' subscriptions to the new object.
Imports SAPFEWSELib
Public Class clsSap
    ''' <summary>
    ''' Raised from sapSession_FocusChanged with this instance as sender, so a form can follow focus
    ''' without subscribing to the session itself.
    ''' </summary>
    Public Event newFocusedControlEvent(sender As Object, session As GuiSession, controlComponent As GuiVComponent)

#Region "SAP Scripting"
    ' <link>https://blogs.sap.com/2009/09/05/using-sap-script-with-vbscript/</link>
    ' <link>https://blogs.sap.com/2011/02/11/sap-gui-scripting-how-to-use-automation-methods-in-vb.net/</link>
    Public sapGuiAuto As Object
    ''' <summary>
    ''' The Handles sapGUI.* methods below are bound to whatever object this field holds at the
    ''' moment.
    ''' </summary>
    Public WithEvents sapGUI As GuiApplication

    Public sapCon As GuiConnection

    'Subscribing Events with WithEvents works only in Classes, not modules:
    Public WithEvents sapSession As GuiSession

#Region "Init"
    ''' <summary>
    ''' Any exception in the chain, such as SAP GUI not running or a cast failing, ends in the Catch
    ''' and only shows a message; fields assigned before the failure keep their values.
    ''' </summary>
    Sub connectSAP()
        Try
            sapGuiAuto = GetObject("SAPGUI")
            sapGUI = sapGuiAuto.GetScriptingEngine
            If Not IsNothing(sapGUI) AndAlso Not IsNothing(sapGUI.Children) AndAlso sapGUI.Children.Count <> 0 Then
                If sapGUI.Children.Count = 1 Then
                    sapCon = DirectCast(sapGUI.Children.Cast(Of Object).ElementAtOrDefault(0), GuiConnection)
                    If Not IsNothing(sapCon) AndAlso Not IsNothing(sapCon.Children) AndAlso sapCon.Children.Count <> 0 Then
                        If sapCon.Children.Count = 1 Then
                            sapSession = DirectCast(sapCon.Children.Cast(Of Object).ElementAtOrDefault(0), GuiSession)
                        Else
                            Dim chooseForm As New FormChooseSapGui
                            Dim answer As String
                            ' The chooser gives back an id path for the picked session, or an
                            ' empty string when nothing was picked.
                            answer = chooseForm.ShowDialog(sapGUI)
                            If Not String.IsNullOrEmpty(answer) Then
                                SetSapConnectionAndSession(answer)
                            Else
                                MsgBox("SAP GuiSession was not selected.")
                            End If
                        End If
                    Else
                        MsgBox("SAP GuiMainWindow are not available.")
                    End If
                Else
                    Dim chooseForm As New FormChooseSapGui
                    Dim answer As String
                    answer = chooseForm.ShowDialog(sapGUI)
                    If Not String.IsNullOrEmpty(answer) Then
                        SetSapConnectionAndSession(answer)
                    Else
                        MsgBox("SAP GuiSession was not selected.")
                    End If
                End If
            Else
                MsgBox("SAP GuiSession and GuiMainWindow are not available.")
            End If
        Catch ex As Exception
            MsgBox("An error occured. Please make sure that SAPGUI is running and accessible. Then reopen the ""Edit Parameter"" Window.")
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Setting the WithEvents fields to Nothing also detaches their event handlers.
    ''' </summary>
    Sub closeSAP()
        sapGuiAuto = Nothing
        sapGUI = Nothing
        sapCon = Nothing
        sapSession = Nothing
    End Sub

#Region "SAP Events:"
    ''' <summary>
    ''' A new session in SAP GUI reruns the whole selection, which may open the chooser again and
    ''' replace sapCon and sapSession.
    ''' </summary>
    Sub sapGUI_CreateSession(ByVal pSession As GuiSession) Handles sapGUI.CreateSession
        connectSAP()
    End Sub

    Sub sapGUI_DestroySession(ByVal pSession As GuiSession) Handles sapGUI.DestroySession

    End Sub

    Sub sapGUI_Error(ByVal ErrorId As Long, ByVal Desc1 As String, ByVal Desc2 As String, ByVal Desc3 As String, ByVal Desc4 As String) Handles sapGUI.Error

    End Sub

    Sub sapGUI_IgnoreSession(ByVal SessionMainWindowHandle As Integer) Handles sapGUI.IgnoreSession

    End Sub

    ' Session Events:
    Sub sapSession_Activated(ByVal Session As GuiSession) Handles sapSession.Activated

    End Sub


    Sub sapSession_Change(ByVal Session As GuiSession, ByVal Component As GuiComponent, ByVal CommandArray As Object) Handles sapSession.Change

    End Sub

    Sub sapSession_Destroy(ByVal Session As GuiSession) Handles sapSession.Destroy

    End Sub

    Sub sapSession_Error(session As GuiSession, ErrorId As Long, Desc1 As String, Desc2 As String, Desc3 As String, Desc4 As String) Handles sapSession.Error

    End Sub

    Public Sub sapSession_FocusChanged(pSession As GuiSession, pNewFocusedControl As GuiVComponent) Handles sapSession.FocusChanged
        RaiseEvent newFocusedControlEvent(Me, pSession, pNewFocusedControl)
    End Sub

    Sub sapSession_AutomationFCode(Session As GuiSession, FunctionCode As String) Handles sapSession.AutomationFCode

    End Sub

    Sub sapSession_ContextMenu(Session As GuiSession, Component As GuiVComponent) Handles sapSession.ContextMenu

    End Sub

    Sub sapSession_StartRequest(Session As GuiSession) Handles sapSession.StartRequest

    End Sub

    Sub sapSession_Hit(ByVal Session As GuiSession, ByVal Component As GuiComponent, ByVal InnerObject As String) Handles sapSession.Hit

    End Sub

    Sub sapSession_ProgressIndicator(ByVal percentage As Long, ByVal Text As String) Handles sapSession.ProgressIndicator

    End Sub

    Sub sapSession_HistoryOpened(ByVal Session As GuiSession, ByVal NewFocusedControl As GuiVComponent) Handles sapSession.HistoryOpened

    End Sub

    Sub sapSession_EndRequest(ByVal Session As GuiSession) Handles sapSession.EndRequest

    End Sub

#End Region

    ''' <summary>
    ''' Expects an id path such as /app/con[0]/ses[1]. Split on slashes, it gives the parts app,
    ''' con[0] and ses[1], so connection 0 is taken from sapGUI and then session 1 from that
    ''' connection. The con part must come before the ses part, because the session is looked up on
    ''' sapCon. An index past the end yields Nothing through ElementAtOrDefault.
    ''' </summary>
    Public Sub SetSapConnectionAndSession(pResultString As String)
        Dim DividedString As String() = pResultString.Split("/"c)
        For Each part As String In DividedString
            If part.Contains("con[") Then
                Dim connectionNumber As String = GetStringNumberFromString(part)
                ' Not binds looser than =, so this reads Not (IsNullOrEmpty = True), the same as a
                ' plain non-empty check.
                If Not String.IsNullOrEmpty(connectionNumber) = True Then
                    sapCon = DirectCast(sapGUI.Children.Cast(Of Object).ElementAtOrDefault(CInt(connectionNumber)), GuiConnection)
                End If
            End If
            If part.Contains("ses[") Then
                Dim sessionNumber As String = GetStringNumberFromString(part)
                If Not String.IsNullOrEmpty(sessionNumber) = True Then
                    sapSession = DirectCast(sapCon.Children.Cast(Of Object).ElementAtOrDefault(CInt(sessionNumber)), GuiSession)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Splits on both brackets, drops empty pieces and returns the first piece IsNumeric accepts:
    ''' con[12] gives con and 12, so 12 is returned. With no numeric piece it returns Nothing, which
    ''' callers treat as absent.
    ''' </summary>
    Public Function GetStringNumberFromString(pString As String) As String
        Dim delimiterChars As String() = {"[", "]"}
        Dim DividedString As String() = pString.Split(delimiterChars, StringSplitOptions.RemoveEmptyEntries)

        For Each part As String In DividedString
            If IsNumeric(part) Then
                Return part
            End If
        Next

        Return Nothing
    End Function
#End Region


    Public Sub New()
    End Sub
End Class
