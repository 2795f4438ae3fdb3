/* Stands in for GetDeviceCaps of Windows' gdi32.dll, which src/PrinterBounds.vb calls to read a
 * printer page's unprintable offsets. Under Mono "gdi32.dll" maps to libgdiplus, which has no
 * GetDeviceCaps; the program's BusinessCardVersion3.exe.config maps gdi32.dll to this library
 * (libgdi32stub.so, built beside the program by src/BusinessCardVersion3.vbproj).
 * The only indices asked are PHYSICALOFFSETX (112) and PHYSICALOFFSETY (113); the printer here
 * is cups-pdf, which has no unprintable margin, so both are 0. */

int GetDeviceCaps(void *hdc, int index)
{
    (void)hdc;
    (void)index;
    return 0;
}
