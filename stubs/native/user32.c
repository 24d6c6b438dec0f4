/* Stand-in for the Win32 user32.dll entry points that 005 (BeltaVio) reaches and Mono lacks (Mono sends
   "user32.dll" to its libMonoSupportW, which has none of them). There is no Windows window here:
   FindWindowA finds no window with that title ("Multidoc 12" is never open) and answers 0, so nothing is
   sent to MultiDoc (cls_Envoi, cls_Reception; BuildString's PostMessageA is thus never reached);
   CreateIconIndirect makes no cursor (NULL), so cls_Cursor_Creator's cursor falls back to the default one. */

int FindWindowA(const char *lpClassName, const char *lpWindowName)
{
    return 0;
}

void *CreateIconIndirect(void *piconinfo)
{
    return 0;
}
