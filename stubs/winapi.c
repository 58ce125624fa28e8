/* Sostituto delle funzioni di user32, gdi32 e olepro32 che ToolB dichiara e chiama.
   Su X11 non c'e' un menu di Windows da colorare: ogni funzione restituisce un valore semplice. */
#include <stdint.h>

typedef struct {
    int32_t cbSize, fMask, dwStyle, cyMax, hbrBack, dwContextHelpID, dwMenuData;
} MENUINFO;

/* nessuna finestra ha un menu di sistema: le maniglie sono 0 */
int32_t GetMenu(int32_t hwnd) { return 0; }
int32_t GetSystemMenu(int32_t hwnd, int32_t bRevert) { return 0; }
int32_t GetWindowDC(int32_t hwnd) { return 0; }
int32_t ReleaseDC(int32_t hwnd, int32_t hdc) { return 1; }
int32_t DrawMenuBar(int32_t hwnd) { return 1; }
int32_t SetMenuInfo(int32_t hmenu, MENUINFO *mi) { return mi != 0 && mi->cbSize == sizeof(MENUINFO); }
/* il pennello porta il colore stesso */
int32_t CreateSolidBrush(int32_t crColor) { return crColor; }
/* GetPixel: il colore di sfondo dei menu, grigio chiaro (COLORREF 0x00BBGGRR) */
int32_t GetPixel(int32_t hdc, int32_t x, int32_t y) { return 0x00F0F0F0; }
/* un colore OLE che non sia di sistema e' gia' un COLORREF */
int32_t OleTranslateColor(int32_t ole, int32_t hpal, int32_t *colorref)
{
    if (ole < 0) return 0x80070057; /* E_INVALIDARG: i colori di sistema non sono disponibili */
    *colorref = ole;
    return 0;
}
