/*
 * Encodes product download and activation data into encrypted Base64 strings with a shared key.
 * BuildURL packs the extension, product id, version, contact id and live/demo flag into a
 * dash-separated payload, encrypts it and places it in a download path. ParseURL reverses that and
 * checks the shape. BuildActivationKey decrypts a unique id, splices in the product id and
 * encrypts the result again.
 */
using System;
using System.Text;

namespace Valvolio.Net
{
    public class DownloadManager
    {
        const string pwd = "ENCRYPTION_KEY_PLACEHOLDER";

        #region Constructors

        public DownloadManager()
        {
        }
       
        #endregion

        #region Methods

        public string BuildActivationKey(int productId, string uniqueId)
        {
            Encryption en = new Encryption(pwd);
            // Padding to six characters keeps both Substring calls valid for short ids.
            string tmp = en.DecryptFromBase64(uniqueId);
            while (tmp.Length < 6)
                tmp += " ";

            // Inserts the five-digit id and "Y" after the third character: "ABCDEF" with product
            // 42 becomes "ABC00042YDEF", and "AB" becomes "AB 00042Y   ".
            tmp = tmp.Substring(0, 3) + productId.ToString("00000") + "Y" + tmp.Substring(3);
            return en.EncryptToBase64(tmp);
        }

        public string BuildURL(int productId, int version, string productName, int contactId, string extension, bool liveVersion)
        {
            StringBuilder sb = new StringBuilder();
            Encryption en = new Encryption(pwd);
            // The payload looks like "zip-00042-00003-00017-live". ParseURL splits it on '-' and
            // needs exactly five fields, so an extension containing '-' or a negative number does
            // not parse back.
            sb.Append(extension);
            sb.Append("-");
            sb.Append(productId.ToString("00000"));
            sb.Append("-");
            sb.Append(version.ToString("00000"));
            sb.Append("-");
            sb.Append(contactId.ToString("00000"));
            sb.Append("-");
            sb.Append(liveVersion ? "live" : "demo");
            
            string ret;
            try
            {
                // The file segment after the payload carries productName, which is where ParseURL
                // takes the name from.
                ret = "http://www.downloads.example/dlm/" + en.EncryptToBase64(sb.ToString()) + "/" + productName + "." + extension;
            }
            catch
            {
                throw new Exception("Encryption error");
            }
            return ret;
        }

        public void ParseURL(string url,
            ref int productId, ref int version, ref string productName, 
            ref int contactId, ref string extension, ref bool liveVersion)
        {
            string tmp;
            Encryption en = new Encryption(pwd);
            string[] urlSplit;
            string[] tmpSplit;
            string Ignore = "";
            string fName = "";
            string fExt = "";
            try
            {
                // these are optional; a path-only URL keeps its leading '/', so "dlm" is at
                // index 1 there as it is after a host
                if (url.StartsWith("http://"))
                    url = url.Substring(7);

                int parsedProductId;
                int parsedVersion;
                int parsedContactId;
                bool parsedLiveVersion;

                urlSplit = url.Split('/');
                // After a host, the parts are host, dlm, payload and file name.
                if (!urlSplit[1].Equals("dlm"))
                    throw new Exception("Invalid URL (1)");

                tmp = en.DecryptFromBase64(urlSplit[2]);
                tmpSplit = tmp.Split('-');

                if (tmpSplit.Length != 5)
                    throw new Exception("Invalid URL (2)");

                try
                {
                    parsedProductId = Convert.ToInt32(tmpSplit[1]);
                    parsedVersion = Convert.ToInt32(tmpSplit[2]);
                    parsedContactId = Convert.ToInt32(tmpSplit[3]);
                    parsedLiveVersion = tmpSplit[4].Equals("live");
                    Funcs.SplitFileName(urlSplit[3],ref Ignore, ref fName,ref fExt);
                    // The extension comes from the encrypted payload and replaces the one read
                    // from the file segment.
                    fExt = tmpSplit[0];
                }
                catch
                {
                    throw new Exception("Invalid URL (3)");
                }

                // The outputs are written only after every field has parsed, so a failure leaves
                // the caller's variables untouched.
                productId = parsedProductId;
                version = parsedVersion;
                productName = fName;
                contactId = parsedContactId;
                extension = fExt;
                liveVersion = parsedLiveVersion;
            }
            catch
            {
                // This catch also wraps the numbered exceptions thrown above, so a caller always
                // sees "Invalid URL (4)" on any failure.
                throw new Exception("Invalid URL (4)");
            }
        }
        #endregion
    }
}
