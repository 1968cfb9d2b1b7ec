/* Stand-in for NgisCar.dll, the maker's native plate engine: reads the plate with Tesseract (kor). */
#include <string.h>
#include <tesseract/capi.h>
#include <leptonica/allheaders.h>

typedef struct { int Left, Top, Right, Bottom; } RECT;

int NgisCarOpen(void) { return 0; }
int NgisCarClose(void) { return 0; }

/* A Hangul syllable (U+AC00..U+D7A3) in UTF-8 at s. */
static int han(const unsigned char *s)
{
	if ((s[0] & 0xF0) != 0xE0 || !s[1] || !s[2]) return 0;
	unsigned c = (s[0] & 15) << 12 | (s[1] & 63) << 6 | (s[2] & 63);
	return c >= 0xAC00 && c <= 0xD7A3;
}

static int digits(const char *s, int n)
{
	int i = 0;
	while (i < n && s[i] >= '0' && s[i] <= '9') i++;
	return i == n;
}

/* Plate shape at s: [region name] 2 or 3 digits, Hangul letter, 4 digits. Gives its type code and byte length. */
static int plate(const char *s, int *len)
{
	int r = han((const unsigned char *)s) && han((const unsigned char *)s + 3) ? 6 : 0;
	for (int d = 2; d <= (r ? 2 : 3); d++)
		if (digits(s + r, d) && han((const unsigned char *)s + r + d) && digits(s + r + d + 3, 4)) {
			*len = r + d + 7;
			return r ? 1 : d == 2 ? 3 : 7;
		}
	return 0;
}

/* Strings pass as UTF-8: Mono marshals ANSI strings as UTF-8 on Linux. */
int NgisCarOcrVB(const char *Plate_Path, int Plate_Option, RECT *Plate_Area, char *Plate_Result, RECT *Plate_Rect,
	int Plate_XDeg, int Plate_YDeg, int Plate_XRatio, int Plate_YRatio)
{
	int type = 0, len, l, t, r, b;
	Plate_Result[0] = 0;
	PIX *pix = pixRead(Plate_Path);
	TessBaseAPI *api = TessBaseAPICreate();
	if (!pix || TessBaseAPIInit3(api, NULL, "kor")) { TessBaseAPIDelete(api); pixDestroy(&pix); return -1; }
	TessBaseAPISetVariable(api, "debug_file", "/dev/null");
	TessBaseAPISetPageSegMode(api, PSM_SINGLE_BLOCK);
	TessBaseAPISetImage2(api, pix);
	if (Plate_Area->Left || Plate_Area->Top || Plate_Area->Right || Plate_Area->Bottom)
		TessBaseAPISetRectangle(api, Plate_Area->Left, Plate_Area->Top, Plate_Area->Right - Plate_Area->Left, Plate_Area->Bottom - Plate_Area->Top);
	TessResultIterator *it = TessBaseAPIRecognize(api, NULL) ? NULL : TessBaseAPIGetIterator(api);
	if (it) do {
		char *text = TessResultIteratorGetUTF8Text(it, RIL_TEXTLINE), line[256];
		int n = 0;
		for (char *p = text; p && *p && n < 255; p++) if (*p != ' ' && *p != '\n') line[n++] = *p;
		line[n] = 0;
		TessDeleteText(text);
		for (int i = 0; i < n && !type; i++) if ((type = plate(line + i, &len))) {
			memcpy(Plate_Result, line + i, len);
			Plate_Result[len] = 0;
			TessPageIteratorBoundingBox(TessResultIteratorGetPageIteratorConst(it), RIL_TEXTLINE, &l, &t, &r, &b);
			*Plate_Rect = (RECT){ l, t, r, b };
		}
	} while (!type && TessPageIteratorNext(TessResultIteratorGetPageIterator(it), RIL_TEXTLINE));
	TessResultIteratorDelete(it);
	TessBaseAPIEnd(api);
	TessBaseAPIDelete(api);
	pixDestroy(&pix);
	return type;
}
