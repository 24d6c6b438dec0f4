/*
 * Reversibly scrambles a string by moving each character's code by 128: codes below 128 go up and
 * codes above 128 go down, so calling SimpleCrypt a second time restores the input.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace ObvoNex
{
    internal static class Crypt_Mich
    {
        public static string SimpleCrypt(string Text)
        {
            // Subroutine to crypt a line
            string crzLine = "";

            int i;
            int nLength = Strings.Len(Text);

            //  crypt line
            for (i = 1; i <= nLength; i++)
            {
                // Example: 'A' (65) becomes code 193, and 193 turns back into 65 on the next pass.
                if (Strings.Asc(Strings.Mid(Text, i, 1)) < 128) crzLine = Conversions.ToString(checked(Strings.Asc(Strings.Mid(Text, i, 1)) + 128)); else if (Strings.Asc(Strings.Mid(Text, i, 1)) > 128) crzLine = Conversions.ToString(checked(Strings.Asc(Strings.Mid(Text, i, 1)) - 128));
                StringType.MidStmtStr(ref Text, i, 1, Conversions.ToString(Strings.Chr(Conversions.ToInteger(crzLine)))); // Add letters to crypted line

            }

            return Text;
        }
    }
}
