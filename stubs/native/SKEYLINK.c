/* Stand-in for the Eutron SmartKey NET client (SKEYLINK.dll) with no key reachable: smartlink answers every
   command with status ST_NONE_KEY (-1, "SmartKey is not present") in the status word and returns it. It never
   reports a key. skey points at SKEY(1) of ZenteLor SmartKey_NET's Short array; the status is SKEY(55). */

#define SKEY_STATUS 55
#define ST_NONE_KEY (-1)

short smartlink(short *skey)
{
    skey[SKEY_STATUS - 1] = ST_NONE_KEY;
    return ST_NONE_KEY;
}
