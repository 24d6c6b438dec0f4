/* Stand-in for the Eutron SmartKey local driver (skeydrv.dll) with no key plugged in: msclink answers every
   command with status ST_NONE_KEY (-1, "SmartKey is not present") and leaves the data untouched. It never
   reports a key. Layout: ZenteLor SMARTKEY.SKEYDRV.SKEY_DATA (Pack 1). */

#pragma pack(push, 1)
typedef struct
{
    short lpt;
    short command;
    unsigned char label[16];
    unsigned char password[16];
    unsigned char data[64];
    short fail_counter;
    short status;
    unsigned char ext_data[352];
} SKEY_DATA;
#pragma pack(pop)

#define ST_NONE_KEY (-1)

void msclink(SKEY_DATA *key)
{
    key->status = ST_NONE_KEY;
}
