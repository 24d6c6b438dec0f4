/* Stand-in for the SecuTech NetUniKey driver (NetUniKey.dll) with no Unikey plugged in and no NetUniKey server:
   every call answers ERROR_UNIKEY_NOT_FOUND, as the driver does when it finds no key. It never reports a key.
   Entry points: those reached before a key is found (001 UnikeyStd/UnikeyPro, 006 cls_Unikey.Chercher and
   Determiner_Application_Cle); the others are reached only after UniKey_Find succeeds, which never happens here. */

#define ERROR_UNIKEY_NOT_FOUND 200u

unsigned int UniKey_Find(unsigned short *pHandle, unsigned int *pPassword1, unsigned int *pPassword2)
{
    return ERROR_UNIKEY_NOT_FOUND;
}

unsigned int UniKey_Find_Next(unsigned short *pHandle, unsigned int *pPassword1, unsigned int *pPassword2)
{
    return ERROR_UNIKEY_NOT_FOUND;
}

unsigned int UniKey_User_Logon(unsigned short *pHandle, unsigned short *pPassword1, unsigned short *pPassword2)
{
    return ERROR_UNIKEY_NOT_FOUND;
}

unsigned int UniKey_Read_UpdateTag(unsigned short *pHandle, unsigned int *pUpdateTag)
{
    return ERROR_UNIKEY_NOT_FOUND;
}
