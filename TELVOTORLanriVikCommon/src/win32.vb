Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Security.Permissions

''' <summary>
''' Declarations of Windows API functions and constants, plus a few helpers for window handles and
''' styles.
''' </summary>
Public NotInheritable Class Win32

#Region "window style constants"
    ''' <summary>
    ''' Flags are combined with Or and written to GWL_EXSTYLE. WS_EX_LEFT, WS_EX_LTRREADING and
    ''' WS_EX_RIGHTSCROLLBAR are zero, so they cannot be tested with And; each one means its
    ''' counterpart bit is absent.
    ''' </summary>
    <Flags()> _
    Public Enum WindowStylesEx As UInteger
        ''' <summary>Specifies a window that accepts drag-drop files.</summary>
        WS_EX_ACCEPTFILES = &H10
        ''' <summary>Forces a top-level window onto the taskbar when the window is visible.</summary>
        WS_EX_APPWINDOW = &H40000
        ''' <summary>Specifies a window that has a border with a sunken edge.</summary>
        WS_EX_CLIENTEDGE = &H200
        ''' <summary>
        ''' Specifies a window that paints all descendants in bottom-to-top painting order using double-buffering.
        ''' Windows 2000:  This style is not supported.
        ''' </summary>
        WS_EX_COMPOSITED = &H2000000
        ''' <summary>
        ''' Specifies a window that includes a question mark in the title bar. When the user clicks the question mark,
        ''' the cursor changes to a question mark with a pointer. If the user then clicks a child window, the child receives a WM_HELP message.
        ''' </summary>
        WS_EX_CONTEXTHELP = &H400
        ''' <summary>
        ''' Specifies a window which contains child windows that should take part in dialog box navigation.
        ''' If this style is specified, the dialog manager recurses into children of this window when performing
        ''' navigation operations such as handling the TAB key, an arrow key, or a keyboard mnemonic.
        ''' </summary>
        WS_EX_CONTROLPARENT = &H10000
        ''' <summary>Specifies a window that has a double border.</summary>
        WS_EX_DLGMODALFRAME = &H1
        ''' <summary>
        ''' Specifies a window that is a layered window.
        ''' </summary>
        WS_EX_LAYERED = &H80000
        ''' <summary>
        ''' Specifies a window with the horizontal origin on the right edge. Increasing horizontal values advance to the left.
        ''' </summary>
        WS_EX_LAYOUTRTL = &H400000
        ''' <summary>Specifies a window with generic left-aligned properties. This is the default.</summary>
        WS_EX_LEFT = &H0
        ''' <summary>Specifies a window with the vertical scroll bar (if present) to the left of the client area.</summary>
        WS_EX_LEFTSCROLLBAR = &H4000
        ''' <summary>Specifies to display the text using left-to-right reading-order properties. This is the default.</summary>
        WS_EX_LTRREADING = &H0
        ''' <summary>Specifies a multiple-document interface (MDI) child window.</summary>
        WS_EX_MDICHILD = &H40
        ''' <summary>
        ''' Specifies a window that will not generate a WM_PARENTNOTIFY message when this window is created or destroyed.
        ''' </summary>
        WS_EX_NOPARENTNOTIFY = &H4
        ''' <summary>
        ''' Specifies a window that does not pass its window layout to its child windows.
        ''' </summary>
        WS_EX_NOINHERITLAYOUT = &H100000 ' Disable inheritence of mirroring by children
        ''' <summary>
        ''' When set on a window, prevents the window from normally being activated by the user.
        ''' When set on a child window, prevents the child from being activated. To activate a child
        ''' window with WS_EX_NOACTIVATE set, use the SetActiveWindow function.
        ''' </summary>
        WS_EX_NOACTIVATE = &H8000000
        ''' <summary>
        ''' Combines the styles of the WS_EX_CLIENTEDGE, WS_EX_DLGMODALFRAME,
        ''' WS_EX_STATICEDGE, and WS_EX_WINDOWEDGE extended window styles.
        ''' </summary>
        WS_EX_OVERLAPPEDWINDOW = &H300
        ''' <summary>Combines the styles of the WS_EX_WINDOWEDGE and WS_EX_TOOLWINDOW extended window styles.</summary>
        WS_EX_PALETTEWINDOW = &H188
        ''' <summary>Specifies a window with generic "right-aligned" properties.</summary>
        WS_EX_RIGHT = &H1000
        ''' <summary>Specifies a window with the vertical scroll bar (if present) to the right of the client area. This is the default.</summary>
        WS_EX_RIGHTSCROLLBAR = &H0
        ''' <summary>Specifies to display the text using right-to-left reading-order properties. For other languages such as Arabic, Hebrew, Farsi and Urdu.</summary>
        WS_EX_RTLREADING = &H2000
        ''' <summary>Specifies a window with a three-dimensional border style intended to be used for items that do not accept user input.</summary>
        WS_EX_STATICEDGE = &H20000
        ''' <summary>
        ''' Specifies a window that is intended to be used as a floating toolbar.
        ''' A tool window has a title bar that is shorter than a normal title bar, and the window title is drawn using a smaller font.
        ''' A tool window does not appear in the taskbar or in the dialog that appears when the user presses ALT+TAB.
        ''' </summary>
        WS_EX_TOOLWINDOW = &H80
        ''' <summary>
        ''' Specifies a window that should be placed above all non-topmost windows and should stay above them,
        ''' even when the window is deactivated. To add or remove this style, use the SetWindowPos function.
        ''' </summary>
        WS_EX_TOPMOST = &H8
        ''' <summary>
        ''' Specifies a window that should not be painted until siblings beneath the window (that were created by the same thread)
        ''' have been painted. The window appears transparent because the bits of underlying sibling windows have already been painted.
        ''' To achieve transparency without these restrictions, use the SetWindowRgn function.
        ''' </summary>
        WS_EX_TRANSPARENT = &H20
        ''' <summary>Specifies a window that has a border with a raised edge.</summary>
        WS_EX_WINDOWEDGE = &H100
    End Enum
#End Region

#Region "Constants"
    ''' <summary>
    ''' nCmdShow values for ShowWindow and WinExec.
    ''' </summary>
    Public Const SW_HIDE As Integer = 0
    Public Const SW_SHOWNORMAL As Integer = 1
    Public Const SW_SHOWMINIMIZED As Integer = 2
    Public Const SW_SHOWMAXIMIZED As Integer = 3
    Public Const SW_SHOWNOACTIVATE As Integer = 4
    Public Const SW_SHOW As Integer = 5
    Public Const SW_MINIMIZE As Integer = 6
    Public Const SW_SHOWMINNOACTIVE As Integer = 7
    Public Const SW_SHOWNA As Integer = 8
    Public Const SW_RESTORE As Integer = 9


    ''' <summary>
    ''' Windows error codes, as reported by GetLastError.
    ''' </summary>
    Public Const ERROR_FILE_NOT_FOUND As Integer = 2

    Public Const ERROR_ACCESS_DENIED As Integer = 5

    ''' <summary>
    ''' Action codes for the uAction parameter of SystemParametersInfo.
    ''' </summary>
    Public Const SPI_GETSCREENSAVERRUNNING As Integer = 114

    Public Const SPI_SETFOREGROUNDFLASHCOUNT As Integer = 8197

    Public Const SPI_SETACTIVEWNDTRKZORDER As Integer = &H100D
#End Region

#Region "Functions"
    ''' <summary>
    ''' ネットワークへの接続に使用されたユーザー名を取得
    ''' </summary>
    ''' <param name="lpName">ドライブを表すローカル名 (LPCTSTR)</param>
    ''' <param name="lpUserName">ユーザー名を格納するバッファへのポインタ(LPTSTR)</param>
    ''' <param name="lpnLength">バッファのサイズ (単位:TCHAR)</param>
    ''' <returns>戻り値は、ドライブがネットワークに接続されていない場合は、ERROR_NOT_CONNECTED、
    ''' バッファが小さすぎる場合は、ERROR_MORE_DATA です。
    ''' </returns>
    Declare Auto Function WNetGetUser Lib "mpr.dll" (ByVal lpName As String, _
                                                    ByVal lpUserName As StringBuilder, _
                                                    ByRef lpnLength As Integer) As Integer
    ''' <summary>
    ''' 初期化ファイルの読込み
    ''' </summary>
    ''' <param name="lpAppName">対象のセクション (LPCTSTR)</param>
    ''' <param name="lpKeyName">項目名 (LPCTSTR)</param>
    ''' <param name="lpDefault">項目が無い場合に返す値 (LPCTSTR)</param>
    ''' <param name="lpReturnedString">取得結果を格納するためのバッファへのポインタ (LPTSTR)</param>
    ''' <param name="nSize">取得した文字列を格納するためのバッファサイズ (DWORD/size:文字数)</param>
    ''' <param name="lpFileName">初期化ファイル(INIファイル)のパス</param>
    ''' <returns>バッファに格納された値の文字数</returns>
    Declare Auto Function GetPrivateProfileString Lib "kernel32.dll" ( _
            ByVal lpAppName As String, _
            ByVal lpKeyName As String, _
            ByVal lpDefault As String, _
            ByVal lpReturnedString As StringBuilder, _
            ByVal nSize As Integer, _
            ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' 指定されたモジュールへのハンドルを取得
    ''' </summary>
    ''' <param name="lpModuleName">呼び出し元の実行可能ファイル内の、モジュールの名前にポインタ(LPCTSTR)</param>
    ''' <returns>成功すると、指定されたモジュールへのハンドルが返ります。</returns>
    Declare Auto Function GetModuleHandle Lib "kernel32.dll" (<MarshalAs(UnmanagedType.LPTStr)> lpModuleName As Object) As Integer

    ''' <summary>
    ''' 指定されたプロセスの終了コードを取得します
    ''' </summary>
    ''' <param name="hProcess">終了コードが要求されたプロセスへのハンドル (HANDLE)</param>
    ''' <param name="lpExitCode">終了した場合のプロセスの終了コードを返します。(LPDWORD)</param>
    ''' <returns>成功すると、０以外を返します。</returns>
    Declare Auto Function GetExitCodeProcess Lib "kernel32.dll" ( _
                                        ByVal hProcess As Integer, _
                                        ByRef lpExitCode As Integer) As Integer
    ''' <summary>
    ''' ウィンドウが最小化 (アイコン化) されているかどうかを調べる
    ''' </summary>
    ''' <param name="hWnd">調べるウィンドウのウィンドウハンドル (HANDLE)</param>
    ''' <returns>ウィンドウが最小化されている場合、戻り値は０以外です。</returns>
    Declare Auto Function IsIconic Lib "user32.dll" (ByVal hWnd As Integer) As Integer

    ''' <summary>
    ''' 指定されたウィンドウの表示状態を設定する
    ''' </summary>
    ''' <param name="hWnd">ウィンドウのウィンドウハンドル (HANDLE)</param>
    ''' <param name="nCmdShow">最初にウィンドウが表示されているときに hWnd を渡して
    ''' プログラムを実行する場合は、この値は無視されます。(int型)</param>
    ''' <returns>ウィンドウの可視性が処理の前に設定されていた場合は、戻り値は０以外です。
    ''' ウィンドウの可視性が処理の前に設定されていなかった場合は、戻り値はゼロです。</returns>
    Declare Auto Function ShowWindow Lib "user32.dll" _
                        (ByVal hWnd As Integer, _
                        ByVal nCmdShow As Integer) As Integer
    ''' <summary>
    ''' ウィンドウからシステム メニューのコピーを作成するために使用する関数
    ''' </summary>
    ''' <param name="hWnd">ウィンドウのウィンドウハンドル(HWND)</param>
    ''' <param name="bRevert">実行する動作を決定する値</param>
    ''' <returns>元に戻る操作の実行中にエラーが発生した場合、戻り値はゼロです。
    ''' bRevert パラメータが FALSE の場合、戻り値はシステム メニューのハンドルです。</returns>
    Declare Function GetSystemMenu Lib "USER32.DLL" (ByVal hWnd As IntPtr, _
                                          ByVal bRevert As Integer) As IntPtr
    ''' <summary>
    ''' 指定されたメニューからメニュー項目を削除
    ''' </summary>
    ''' <param name="hMenu">メニューのハンドル(HMENU)</param>
    ''' <param name="nPosition">削除するメニュー項目</param>
    ''' <param name="wFlags">nPosition の解釈に影響するフラグ (DWORD)</param>
    ''' <returns>関数が成功すると、戻り値は０以外です。</returns>
    Declare Function RemoveMenu Lib "USER32.DLL" (ByVal hMenu As IntPtr, _
                                       ByVal nPosition As Integer, _
                                       ByVal wFlags As Integer) As Integer


    ''' <summary>
    ''' The callback runs on the calling thread before EnumWindows returns, so a delegate held only
    ''' for the duration of the call stays alive long enough.
    ''' </summary>
    Declare Function EnumWindows Lib "user32" (ByVal lpEnumFunc As EnumerateWindowsCallback, _
                                                   ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' nMaxCount counts the terminating null, so the buffer needs one character more than the title
    ''' length.
    ''' </summary>
    Declare Auto Function GetWindowText Lib "user32" (ByVal hWnd As IntPtr, _
                                         ByVal lpString As StringBuilder, _
                                                   ByVal nMaxCount As Integer) As Integer

    ''' <summary>
    ''' ウィンドウのタイトル文字列の文字数を取得
    ''' </summary>
    ''' <param name="hWnd">タイトル名を取得したいウィンドウのハンドル</param>
    ''' <returns>文字列の長さ</returns>
    Declare Auto Function GetWindowTextLength Lib "user32.dll" (ByVal hWnd As System.IntPtr) As System.Int32

    ''' <summary>
    ''' ウィンドウクラス名の取得API
    ''' </summary>
    ''' <param name="hWnd">クラス名を取得したいウィンドウのハンドル</param>
    ''' <param name="lpClassName">指定されたウィンドウの UNICODE クラス名を受け取る文字バッファ</param>
    ''' <param name="nMaxCount">lpClassName にコピーする文字列の最大数を指定します。余ったスペースは null 文字にコピーされます。
    ''' 文字列が長すぎる場合、切断されます。</param>
    Declare Auto Function GetClassName Lib "user32.dll" (ByVal hWnd As System.IntPtr, _
                            ByVal lpClassName As System.Text.StringBuilder, _
                            ByVal nMaxCount As System.Int32) As System.Int32

    Declare Function IsWindowVisible Lib "user32" (ByVal hWnd As IntPtr) As Integer


    ''' <summary>
    ''' 指定されたプログラムを実行する
    ''' </summary>
    ''' <param name="lpCmdLine">実行される実行可能ファイルのコマンド ライン</param>
    ''' <param name="nCmdShow">ウィンドウを表示するかどうか (UINT)</param>
    ''' <returns>関数が成功すると、戻り値は０以外です。関数が失敗すると、戻り値は０です。</returns>
    Declare Auto Function WinExec Lib "kernel32.dll" (ByVal lpCmdLine As String, ByVal nCmdShow As UInt32) As UInt32
    ''' <summary>
    ''' 指定されたウィンドウをフォアグラウンド ウィンドウにし、キーボード入力が渡されるようにする
    ''' </summary>
    ''' <param name="hWnd">ウィンドウのウィンドウハンドル (HWND)</param>
    ''' <returns>ウィンドウがフォアグラウンド・ウィンドウになった場合、戻り値は０以外です。</returns>
    Declare Function SetForegroundWindow Lib "user32.dll" (ByVal hWnd As IntPtr) As Boolean

    Declare Auto Function SetParent Lib "user32.dll" ( _
                ByVal hWndChild As IntPtr, _
                ByVal hWndNewParent As IntPtr) _
                                        As IntPtr

    ''' <summary>
    ''' SetWindowLong関数
    ''' 指定したウィンドウにおける指定オフセットの値を変更する
    ''' </summary>
    ''' <param name="hWnd">ウィンドウハンドル</param>
    ''' <param name="nIndex">変更するオフセット</param>
    ''' <param name="dwNewLong">オフセットに設定する値</param>
    ''' <returns>正常終了の場合、nIndex の、以前の 32bit の値が返ります。</returns>
    Declare Function SetWindowLong Lib "user32.dll" Alias "SetWindowLongW" ( _
                    ByVal hWnd As IntPtr, _
                ByVal nIndex As WindowLongFlags, _
            ByVal dwNewLong As IntPtr) _
        As Integer


    ''' <summary>
    ''' GetWindowLong関数
    ''' 指定したウィンドウにおける指定オフセットの値を取得する
    ''' </summary>
    ''' <param name="hWnd">ウィンドウハンドル</param>
    ''' <param name="nIndex">取得するオフセット</param>
    ''' <returns>正常終了の場合、nIndex の 32bit の値が返ります。</returns>
    Declare Function GetWindowLong Lib "user32.dll" Alias "GetWindowLongW" ( _
                    ByVal hWnd As IntPtr, _
                    ByVal nIndex As WindowLongFlags) _
        As Integer

    ''' <summary>
    ''' Returns zero if the call fails or times out, and result holds the window's reply only on
    ''' success. timeout is in milliseconds.
    ''' </summary>
    Declare Function SendMessageTimeout Lib "user32.dll" Alias _
                    "SendMessageTimeoutW" (ByVal windowHandle As IntPtr, _
                    ByVal Msg As Int32, ByVal wParam As IntPtr, _
                    ByVal lParam As IntPtr, ByVal flags As _
                    SendMessageTimeoutFlags, ByVal timeout As Int32, _
                               ByRef result As IntPtr) As IntPtr
    ''' <summary>
    ''' ウィンドウを作成したスレッドの識別子とウィンドウを作成するプロセスの識別子を取得
    ''' </summary>
    ''' <param name="hwnd">ウィンドウへのハンドル</param>
    ''' <param name="lpdwProcessId">プロセスの識別子へのポインタ</param>
    ''' <returns>作成スレッドの識別子を返す</returns>
    Declare Function GetWindowThreadProcessId Lib "user32.dll" (hwnd As IntPtr, ByRef lpdwProcessId As Integer) As Integer

    ''' <summary>
    ''' Pass one of the HWND_ fields below as hWndInsertAfter. It is ignored when IgnoreZOrder is
    ''' set.
    ''' </summary>
    Declare Function SetWindowPos Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As SetWindowPosFlags) As Boolean

    ''' <summary>
    ''' Returns True on success. A fuWinIni of zero changes the setting without writing it to the
    ''' user profile or broadcasting the change.
    ''' </summary>
    Declare Auto Function SystemParametersInfo Lib "user32" ( _
                   ByVal uAction As Integer, _
                   ByVal uParam As Integer, _
                   ByRef pvParam As Integer, _
                   ByVal fuWinIni As Integer) _
                         As Boolean

#End Region

#Region "SendMessageTimeoutFlags Enum"
    ''' <summary>
    ''' Combine with Or. SMTO_ABORTIFHUNG makes the call return at once when the target window is
    ''' judged hung.
    ''' </summary>
    <Flags()> _
    Public Enum SendMessageTimeoutFlags As Integer
        SMTO_NORMAL = 0
        SMTO_BLOCK = 1
        SMTO_ABORTIFHUNG = 2
        SMTO_NOTIMEOUTIFNOTHUNG = 8
    End Enum
#End Region

#Region "SetWindowPosFlags Enum"
    ''' <summary>
    ''' Some names share a value: DrawFrame and FrameChanged are both &amp;H20, and
    ''' DoNotChangeOwnerZOrder and DoNotReposition are both &amp;H200, so ToString may show either
    ''' name.
    ''' </summary>
    <Flags()> _
    Public Enum SetWindowPosFlags As UInt32
        SynchronousWindowPosition = &H4000       ' Win2000/XP: Prevents the calling thread from blocking its execution when sending a message to another thread
        ''' <summary>Prevents generation of the WM_SYNCPAINT message.</summary>
        DeferErase = &H2000
        ''' <summary>Draws a frame (defined in the window's class description) around the window.</summary>
        DrawFrame = &H20
        ''' <summary>Applies new frame styles set using the SetWindowLong function. Sends a WM_NCCALCSIZE message to the window, even if the window's size is not being changed. If this flag is not specified, WM_NCCALCSIZE is sent only when the window's size is being changed.</summary>
        FrameChanged = &H20
        ''' <summary>Hides the window.</summary>
        HideWindow = &H80
        ''' <summary>Does not activate the window. If this flag is not set, the window is activated and moved to the top of either the topmost or non-topmost group (depending on the setting of the hWndInsertAfter parameter).</summary>
        DoNotActivate = &H10
        ''' <summary>Discards the entire contents of the client area. If this flag is not specified, the valid contents of the client area are saved and copied back into the client area after the window is sized or positioned.</summary>
        DoNotCopyBits = &H100
        ''' <summary>Retains the current position (ignores X and Y parameters).</summary>
        IgnoreMove = &H2
        ''' <summary>Does not change the owner window's position in the Z order.</summary>
        DoNotChangeOwnerZOrder = &H200
        ''' <summary>Does not redraw changes. If this flag is set, no repainting of any kind occurs. This applies to the client area, the nonclient area (including the title bar and scroll bars), and any part of the parent window uncovered as a result of the window being moved. When this flag is set, the application must explicitly invalidate or redraw any parts of the window and parent window that need redrawing.</summary>
        DoNotRedraw = &H8
        ''' <summary>Same as the SWP_NOOWNERZORDER flag.</summary>
        DoNotReposition = &H200
        ''' <summary>Prevents the window from receiving the WM_WINDOWPOSCHANGING message.</summary>
        DoNotSendChangingEvent = &H400
        ''' <summary>Retains the current size (ignores the cx and cy parameters).</summary>
        IgnoreResize = &H1
        ''' <summary>Retains the current Z order (ignores the hWndInsertAfter parameter).</summary>
        IgnoreZOrder = &H4
        ''' <summary>Displays the window.</summary>
        ShowWindow = &H40
    End Enum
#End Region

#Region "WindowLongFlags Enum"
    ''' <summary>
    ''' Negative offsets are window-wide values for GetWindowLong and SetWindowLong. The DWLP_
    ''' offsets apply only to dialog box windows.
    ''' </summary>
    Public Enum WindowLongFlags As Integer
        GWL_EXSTYLE = -20
        GWLP_HINSTANCE = -6
        GWLP_HWNDPARENT = -8
        GWL_ID = -12
        GWL_STYLE = -16
        GWL_USERDATA = -21
        GWL_WNDPROC = -4
        ' ダイアログ用
        DWLP_USER = &H8
        DWLP_MSGRESULT = &H0
        DWLP_DLGPROC = &H4
    End Enum
#End Region

    ''' <summary>
    ''' Return non-zero to continue the enumeration, or zero to stop it.
    ''' </summary>
    Public Delegate Function EnumerateWindowsCallback(ByVal hWnd As IntPtr, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' These are shared fields rather than constants, so assigning either one changes what both
    ''' DisableCloseButton methods remove.
    ''' </summary>
    Public Shared SC_CLOSE As Integer = &HF060

    ''' <summary>
    ''' Makes RemoveMenu treat nPosition as a command ID such as SC_CLOSE, not as a menu position.
    ''' </summary>
    Public Shared MF_BYCOMMAND As Integer = &H0&


    ''' <summary>
    ''' Reads the extended style first and ORs in WS_EX_NOACTIVATE, so existing bits survive. For
    ''' example, &amp;H100 becomes &amp;H8000100.
    ''' </summary>
    Public Shared Sub SetWindowNoActivate(ByVal hWnd As IntPtr)
        Dim retWindowLong As Integer = GetWindowLong(hWnd, WindowLongFlags.GWL_EXSTYLE)
        Dim retSetWindowLong As Int32 = SetWindowLong(hWnd, WindowLongFlags.GWL_EXSTYLE, CType(retWindowLong Or WindowStylesEx.WS_EX_NOACTIVATE, IntPtr))
    End Sub

    ''' <summary>
    ''' Removing SC_CLOSE from the system menu disables the title-bar close button. A bRevert of 0
    ''' returns the menu for modification instead of resetting it.
    ''' </summary>
    Public Shared Sub DisableCloseButton(ByVal hWnd As IntPtr)
        RemoveMenu(GetSystemMenu(hWnd, 0), SC_CLOSE, MF_BYCOMMAND)
    End Sub

    ''' <summary>
    ''' Returns the first top-level window, visible or hidden, whose title equals title exactly, or
    ''' IntPtr.Zero when none matches. Windows without a title are skipped.
    ''' </summary>
    Public Shared Function GetWindowHandle(title As String) As IntPtr
        Dim _title As String = title
        Dim _hWnd As IntPtr = IntPtr.Zero
        EnumWindows(Function(ByVal hWnd As IntPtr, ByVal lparam As IntPtr) As Boolean
                        Dim textLen As Int32 = GetWindowTextLength(hWnd)
                        If 0 < textLen Then
                            ' Adds one character for the terminating null. A title that grows
                            ' between the two calls comes back cut short and does not match.
                            Dim tsb As New StringBuilder(textLen + 1)
                            GetWindowText(hWnd, tsb, tsb.Capacity)
                            If tsb.ToString() = _title Then
                                _hWnd = hWnd
                                ' Returning False stops the enumeration at the first match.
                                ' EnumWindows then returns zero, and that result is not used.
                                Return False
                            End If
                        End If
                        Return True
                    End Function, IntPtr.Zero)
        Return _hWnd
    End Function

    ''' <summary>
    ''' Special hWndInsertAfter values for SetWindowPos.
    ''' </summary>
    Public Shared ReadOnly HWND_TOP As IntPtr = New IntPtr(0)
    Public Shared ReadOnly HWND_TOPMOST As IntPtr = New IntPtr(-1)
    Public Shared ReadOnly HWND_BOTTOM As IntPtr = New IntPtr(1)
    Public Shared ReadOnly HWND_NOTOPMOST As IntPtr = New IntPtr(-2)

End Class
