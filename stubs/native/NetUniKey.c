/* Stand-in for the SecuTech NetUniKey driver (NetUniKey.dll) with no Unikey plugged in and no NetUniKey server:
   every call answers ERROR_UNIKEY_NOT_FOUND, as the driver does when it finds no key. It never reports a key.
   Entry points: those the code reaches with no key present, failed calls included, since it goes on after them:
   UniKey_Find (001 UnikeyStd/UnikeyPro.Chercher_Unikey, 006 cls_Unikey.Chercher), UniKey_User_Logon and
   UniKey_Read_UpdateTag (006 Determiner_Application_Cle, run by Initialiser before Chercher), UniKey_Read_SoftID
   (001 Unikey.Read, from 002 Lecture.Lire re-checking a type-5 network Unikey), UniKey_Vender_Logon (006
   Ouvrir_Cle_Vendeur, from Ecrire once TypeCle is set). UniKey_Find_Next (from the second key on) and
   UniKey_Get_Type (001 and 006 Chercher_Type_Cle) follow a found key, which never happens here, and answer the same.
   UniKey_Logoff is left out: 001 FermerModule, its only caller, is never called. */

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

unsigned int UniKey_Read_SoftID(unsigned short *pHandle, unsigned int *pSoftID)
{
    return ERROR_UNIKEY_NOT_FOUND;
}

unsigned int UniKey_Vender_Logon(unsigned short *pHandle, unsigned short *pPassword1, unsigned short *pPassword2,
                                 unsigned short *pPassword3, unsigned short *pPassword4)
{
    return ERROR_UNIKEY_NOT_FOUND;
}

unsigned int UniKey_Get_Type(unsigned short *pHandle, unsigned int *pType)
{
    return ERROR_UNIKEY_NOT_FOUND;
}
