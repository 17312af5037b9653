Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Module modExtendedMsgBox


    Private Const WH_CBT As Integer = 5
    Private Const HCBT_ACTIVATE As Integer = 5
    Private Const STM_SETICON As Integer = &H170
    ' Third party code retrieved from the web
    Private pHook As Integer
    Private phIcon As Integer
    Private pAniIcon As String


    Private Declare Function SetWindowsHookEx Lib "user32" Alias "SetWindowsHookExA" (ByVal idHook As Integer, ByVal lpfn As Integer, ByVal hmod As Integer, ByVal dwThreadID As Integer) As Integer
    Private Declare Function CallNextHookEx Lib "user32" (ByVal hHook As Integer, ByVal CodeNo As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function UnhookWindowsHookEx Lib "user32" (ByVal hHook As Integer) As Integer
    Private Declare Function GetClassName Lib "user32" Alias "GetClassNameA" (ByVal hwnd As Integer, ByVal lpClassName As String, ByVal nMaxCount As Integer) As Integer
    Private Declare Function GetCurrentThreadId Lib "KERNEL32" () As Integer
    Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal ParenthWnd As Integer, ByVal ChildhWnd As Integer, ByVal ClassName As String, ByVal Caption As String) As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function LoadCursorFromFile Lib "user32" Alias "LoadCursorFromFileA" (ByVal lpFileName As Object) As Integer
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    Private Const SWP_NOSIZE As Integer = 1
    Private Const SWP_NOZORDER As Integer = 4
    Private Const STM_SETIMAGE As Integer = &H172
    Private Const IMAGE_CURSOR As Integer = 2

    Private Const WS_VISIBLE As Integer = &H10000000
    Private Const WS_CHILD As Integer = &H40000000
    Private Const SS_ICON As Integer = 3&

    Private Declare Function CreateWindowEx Lib "user32" Alias "CreateWindowExA" (ByVal dwExStyle As Integer, ByVal lpClassName As String, ByVal lpWindowName As String, ByVal dwStyle As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hwndParent As Integer, ByVal hMenu As Integer, ByVal hInstance As Integer, ByRef lpParam As Object) As Integer
    Private Declare Function DestroyWindow Lib "user32" (ByVal hwnd As Integer) As Integer
    Private Declare Function DestroyCursor Lib "user32" (ByVal hCursor As Integer) As Boolean
    Private Declare Function IsWindow Lib "user32" (ByVal hwnd As Integer) As Integer


    Private Const MODAL_WINDOW_CLASSNAME As String = "#32770"

    Public Structure ANICURSOR
        Public m_hCursor As Integer
        Public m_hWnd As Integer
    End Structure

    Public Function XMsgBox(ByVal Message As String, Optional ByVal MBoxStyle As MsgBoxStyle = MsgBoxStyle.OKOnly, Optional ByVal Title As String = "", Optional ByVal hIcon As Integer = 0, Optional ByVal AniIcon As String = "") As MsgBoxResult

        'This function is a replacement for VB's MsgBox function. It allows you to display a custom icon,
        'and in this version, an animated cursor to be displayed in the MessageBox.

        'In order for this function to work, you should replace all your msgbox calls to show a messagebox
        'with XmsgBox, then add a reference to this module.

        'This function supports only the vbInformation msgbox style, the vbCritical, vbExclamation, vbQuestion and vbExclamation.
        'if a custom icon is passed in, the function removes vbCritical, vbExclamation and vbQuestion and adds vbInformation to MBoxStyle for you.

        'phIcon is the handle of another icon you'd like to show in the MessageBox instead of the default.
        'AniIcon is the full path to an animated cursor file or a class name declared in the resource file
        '(.RES) of the executable.

        ' These module fields are read by the hook procedure while the box is open. A second call
        ' overwrites them.
        phIcon = hIcon
        pAniIcon = AniIcon

        ' A custom icon or animated cursor replaces the critical, exclamation and question styles
        ' with information. And binds tighter than Or, so vbInformation is added last: vbYesNo Or
        ' vbCritical (4 + 16 = 20) becomes 4 + 64 = 68.
        If Len(AniIcon) <> 0 Or phIcon <> 0 Then _
        MBoxStyle = (MBoxStyle And Not vbCritical) And Not vbExclamation And Not vbQuestion Or vbInformation

        XMsgBox = MsgBox(Message, MBoxStyle, Title)

        ' the code in this function will not execute until the msgbox returns

    End Function

    Private Function MsgBoxHookProc(ByVal CodeNo As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

        Dim ClassName As String
        Dim hStatic1 As Integer
        Dim m_AniStuff As ANICURSOR
        Dim nLength As Integer

        ' The next hook is called first, so other CBT hooks on this thread still see every event.
        ' Its result is returned unchanged.
        MsgBoxHookProc = CallNextHookEx(pHook, CodeNo, wParam, lParam)

        If CodeNo = HCBT_ACTIVATE Then

            ' GetClassName returns the number of characters copied, so Left trims the padding. A
            ' 32 character buffer is enough for "#32770".
            ClassName = Space(32)
            nLength = GetClassName(wParam, ClassName, 32)

            ' Only the standard dialog class "#32770" is handled. When any other window activates,
            ' the hook stays installed and keeps waiting.
            If Left(ClassName, nLength) <> MODAL_WINDOW_CLASSNAME Then Exit Function

            If phIcon <> 0 Or Len(pAniIcon) <> 0 Then
                '  Find the static control and set the icon
                hStatic1 = FindWindowEx(wParam, 0, "Static", Nothing)
            End If

            ' STM_SETICON replaces the image of the first Static child found in the dialog.
            If phIcon <> 0 Then Call SendMessage(hStatic1, STM_SETICON, phIcon, 0)

            If Len(pAniIcon) Then Call AniCreate(m_AniStuff, pAniIcon, hStatic1, 0, 0)

            ' The hook is removed after the first matching dialog activates, so later message
            ' boxes are left alone.
            Call UnhookWindowsHookEx(pHook)

        End If

    End Function

    Public Sub AniCreate(ByRef m_AniStuff As ANICURSOR, ByRef sAniName As String, ByRef hwndParent As Integer, ByRef x As Integer, ByRef y As Integer)

        ' Handles already held in m_AniStuff are released first, so reusing the same structure
        ' does not keep the old cursor or window.
        AniDestroy(m_AniStuff)

        m_AniStuff.m_hCursor = LoadCursorFromFile(sAniName)

        ' A zero handle means the file could not be loaded, and then no window is created.
        If m_AniStuff.m_hCursor Then

            m_AniStuff.m_hWnd = CreateWindowEx(0, "Static", "", WS_CHILD Or WS_VISIBLE Or SS_ICON, 20, 20, 0, 0, hwndParent, 0, Microsoft.VisualBasic.Compatibility.VB6.Support.GetHInstance.ToInt32, 0)

            If m_AniStuff.m_hWnd Then

                Call SendMessage(m_AniStuff.m_hWnd, STM_SETIMAGE, IMAGE_CURSOR, m_AniStuff.m_hCursor)

                ' SWP_NOSIZE and SWP_NOZORDER make this call only move the control to x,y.
                Call SetWindowPos(m_AniStuff.m_hWnd, 0, x, y, 0, 0, SWP_NOSIZE _
                Or SWP_NOZORDER)

            Else

                Call DestroyCursor(m_AniStuff.m_hCursor)

            End If

        End If

    End Sub

    Public Sub AniDestroy(ByRef m_AniStuff As ANICURSOR)

        If m_AniStuff.m_hCursor Then

            ' Each handle is zeroed only when its release succeeds.
            If DestroyCursor(m_AniStuff.m_hCursor) Then m_AniStuff.m_hCursor = 0

        End If

        ' IsWindow skips a handle that is already gone, for example one destroyed together with
        ' its parent dialog.
        If IsWindow(m_AniStuff.m_hWnd) Then

            If DestroyWindow(m_AniStuff.m_hWnd) Then m_AniStuff.m_hWnd = 0

        End If

    End Sub

    Public Sub UserMessage(ByRef message As String)
        'Serves to inform a user what is to be done next
        MessageBox.Show(message, "User Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Function UserQuestion(ByRef message As String) As Boolean
        'Used when the user needs to decide something is done or not
        Dim result As Integer
        UserQuestion = True
        result = MessageBox.Show(message, "User Question", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' MessageBox returns DialogResult.No, value 7, which equals vbNo. Any other result gives
        ' True.
        If result = vbNo Then UserQuestion = False
    End Function

    Public Function UserWarning(ByRef message As String) As Boolean
        'Used to warn the user about a certain action on the system
        Dim result As Integer
        UserWarning = True
        result = MessageBox.Show(message, "User Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Stop)
        ' Same rule as UserQuestion: only No returns False.
        If result = vbNo Then UserWarning = False
    End Function

    Public Sub DataSaved()
        Call XMsgBox("Your Information has been Saved.", vbOKOnly, "Data Saved")
    End Sub

    ' Displays Error MessageBox
    Public Sub ErrorMessage(ByRef str1 As String, ByRef str2 As String, ByRef str3 As String, ByRef Num As Double)
        'str1: Where the error originated / location
        'str2: The Description of the error
        'str3: Procedure
        'Num: Error Number
        Dim msg As String
        msg = "Error Description: " & str2 & vbCrLf & "Location: " & str1 & vbCrLf & "Procedure: " & str3
        ' The error number is joined onto the title text, for example "Error : 5".
        MessageBox.Show(msg, "Error : " & Num, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
End Module
