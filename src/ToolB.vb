Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms
''' <summary>
''' Reads the colour of one screen pixel and paints a window's menu bar and system menu with a solid
''' brush of that colour. The desktop device context is opened only long enough to sample the pixel
''' at the given screen coordinates. The pixel colour then goes through OLE colour translation, and
''' SetMenuInfo attaches a new brush to the menu before DrawMenuBar repaints the bar.
''' </summary>
Module ToolB

'Colore della barra del menu'
    Private Const MIM_BACKGROUND As Integer = &H2
    ''' <summary>
    ''' &amp;H80000000 is the top bit alone, so as an Integer it is -2147483648; ORed with
    ''' MIM_BACKGROUND it gives &amp;H80000002.
    ''' </summary>
    Private Const MIM_APPLYTOSUBMENUS As Integer = &H80000000
    Private Const WM_USER As Short = &H400
    ''' <summary>
    ''' Toolbar messages are offsets from WM_USER, so &amp;H400 + 56 gives &amp;H438 and &amp;H400 +
    ''' 57 gives &amp;H439.
    ''' </summary>
    Private Const TB_SETSTYLE As Integer = WM_USER + 56
    Private Const TB_GETSTYLE As Integer = WM_USER + 57
    Private Const TBSTYLE_FLAT As Short = &H800  '  Creates a flat toolbar.
    Private Const TBSTYLE_LIST As Short = &H1000
    Public Const TB_GETBUTTON As Integer = WM_USER + 23


    Private Declare Function DrawMenuBar Lib "user32" (ByVal hwnd As Integer) As Integer
    Private Declare Function GetMenu Lib "user32" (ByVal hwnd As Integer) As Integer
    Private Declare Function GetSystemMenu Lib "user32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function SetMenuInfo Lib "user32" (ByVal hmenu As Integer, ByRef mi As MENUINFO) As Integer
    Private Declare Function CreateSolidBrush Lib "gdi32" (ByVal crColor As Integer) As Integer
    Private Declare Function OleTranslateColor _
            Lib "olepro32.dll" (ByVal OLE_COLOR As Integer, _
            ByVal HPALETTE As Integer, ByRef pccolorref As Integer) As Integer

    Private Declare Function GetPixel Lib "gdi32" _
            (ByVal hdc As Integer, ByVal x As Integer, _
            ByVal y As Integer) As Integer

    Private Declare Function GetWindowDC Lib "user32" _
            (ByVal hwnd As Integer) As Integer

    Private Declare Function ReleaseDC Lib "user32" _
            (ByVal hwnd As Integer, ByVal hdc As Integer) As Integer

    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Short, ByVal lParam As Long) As Integer
    Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" _
(ByVal hWnd1 As Integer, _
ByVal hWnd2 As Integer, _
ByVal lpsz1 As String, _
ByVal lpsz2 As String) As Integer

    ''' <summary>
    ''' Seven Integer fields make 28 bytes, and Len(cInfo) reports that size in cbSize; SetMenuInfo
    ''' reads only the fields selected by fMask.
    ''' </summary>
    Private Structure MENUINFO
        Dim cbSize As Integer
        Dim fMask As Integer
        Dim dwStyle As Integer
        Dim cyMax As Integer
        Dim hbrBack As Integer
        Dim dwContextHelpID As Integer
        Dim dwMenuData As Integer
    End Structure

    'Setta il colore dela menu
    Public Sub Menu_inizializza(ByRef hwn As Integer, ByVal x As Integer, ByVal y As Integer)
        Dim bgcolor As Integer
        ' A window handle of 0 gives the device context of the whole screen, so x and y are screen
        ' coordinates, not form coordinates.
        Dim hdc As Integer = GetWindowDC(0)
        bgcolor = GetPixel(hdc, x, y)
        ' The context is released before any menu work, so no later call depends on it.
        ReleaseDC(0, hdc)
        ' The menu bar is coloured without its submenus, while the system menu is coloured
        ' together with its submenus.
        SetMenuColour(hwn, bgcolor, False)
        SetSysMenuColour(hwn, bgcolor)
    End Sub

    'Funzione private per il colore del menu'
    Private Function SetMenuColour(ByVal hwndfrm As Integer, _
    ByVal dwColour As Integer, ByVal bIncludeSubmenus As Boolean) _
    As Boolean

        Dim dwRetColor As Integer
        Dim lFlags As Integer
        Dim cInfo As MENUINFO

        ' For a plain RGB value this returns the same colour, so the sampled pixel passes through
        ' unchanged.
        dwRetColor = TranslateOLEtoRBG(dwColour)
        lFlags = MIM_BACKGROUND
        If (bIncludeSubmenus) Then
            lFlags = lFlags Or MIM_APPLYTOSUBMENUS
        End If
        cInfo.cbSize = Len(cInfo)
        cInfo.fMask = lFlags
        ' hbrBack is used only because fMask contains MIM_BACKGROUND; a new brush is created on
        ' each call.
        cInfo.hbrBack = CreateSolidBrush(dwRetColor)
        SetMenuInfo(GetMenu(hwndfrm), cInfo)
        ' The menu bar is repainted at once, so the new background shows without waiting for the
        ' next redraw.
        DrawMenuBar(hwndfrm)
    End Function

    'Funzione private per il colore del menu'
    Private Function SetSysMenuColour(ByVal hwndfrm As Integer, _
    ByVal dwColour As Integer) As Boolean

        Dim dwRetColor As Integer
        Dim lFlags As Integer
        Dim cInfo As MENUINFO
        Dim hSysMenu As Integer

        dwRetColor = TranslateOLEtoRBG(dwColour)
        ' A bRevert of 0 returns the handle of the window's system menu instead of resetting it to
        ' the default.
        hSysMenu = GetSystemMenu(hwndfrm, 0)
        lFlags = MIM_BACKGROUND Or MIM_APPLYTOSUBMENUS
        cInfo.cbSize = Len(cInfo)
        cInfo.fMask = lFlags
        cInfo.hbrBack = CreateSolidBrush(dwRetColor)
        SetMenuInfo(hSysMenu, cInfo)
        DrawMenuBar(hwndfrm)
    End Function

    Private Function TranslateOLEtoRBG(ByVal dwOleColour As Integer) As _
    Integer
        Dim dwRBG As Integer
        ' Palette 0 selects the default palette; the status the call returns is not checked.
        OleTranslateColor(dwOleColour, 0, dwRBG)
        TranslateOLEtoRBG = dwRBG
    End Function

End Module
