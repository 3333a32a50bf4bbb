/*
 * Static helpers that turn text or file bytes into Base64 strings and back. Text goes through
 * UTF-8, while files are read and written as raw bytes. The methods share no state, so they can be
 * called in any order.
 */
using System;
using System.IO;

namespace WELRETRO
{
	public class SHAREDFUNCTION
	{
        /// <summary>
        /// Encodes the text as UTF-8 before Base64; CONVERTBASE64TOSTRING reverses it.
        /// </summary>
        public static String CONVERTSTRINGTOBASE64(String inputText)
        {
            byte[] initbyt = System.Text.Encoding.UTF8.GetBytes(inputText);
            String myString1 = System.Convert.ToBase64String(initbyt);

            return (myString1);
        }

        public static String CONVERTBASE64TOSTRING(String encodedText)
        {
            // Throws FormatException for input that is not valid Base64. Invalid UTF-8 bytes
            // decode to replacement characters instead of throwing.
            byte[] bt1 = System.Convert.FromBase64String(encodedText);
            String myString1 = System.Text.Encoding.UTF8.GetString(bt1);

            return myString1;
        }

        public static String LOADBASE64FILE(String FileName)
        {
            System.IO.FileInfo f = new FileInfo(FileName);

            long lngth = f.Length;

            // The length is read before the file is opened, so if the file shrinks meanwhile,
            // ReadBytes returns only the bytes still there.
            System.IO.FileStream fs = new System.IO.FileStream(FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read);
            System.IO.BinaryReader br = new System.IO.BinaryReader(fs);
            // Convert.ToInt32 throws for files over int.MaxValue bytes.
            byte[] fileBytes = br.ReadBytes(System.Convert.ToInt32(lngth));
            br.Close();
            fs.Close();

            // Every 3 bytes become 4 characters, so a 10-byte file gives 16 characters including
            // padding.
            String s1 = System.Convert.ToBase64String(fileBytes);

            return (s1);
        }

        public static bool SAVEBASE64TOFILE(String encodedText, String FileName)
        {
            // Decoding happens first, so invalid Base64 throws before any existing file is
            // deleted.
            byte[] decodedBytes = System.Convert.FromBase64String(encodedText);

            if (File.Exists(FileName))
            {
                File.Delete(FileName);
            }

            using (var stream = File.Create(FileName))
            {
                stream.Write(decodedBytes, 0, decodedBytes.Length);
            }

            // Failures surface as exceptions, so the result is always true.
            return (true);

        }
	}
}
