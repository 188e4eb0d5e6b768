using System;
using System.Collections.Generic;
using System.Text;
using System.Security.Cryptography;
using System.Runtime.Remoting;
using System.Windows;

using System.Reflection;
using System.IO;
using System.Globalization;

namespace winDebit
{
    /// <summary>
    /// Licence Manager class for .NET Applications
    /// </summary>
    public class LM
    {
        #region Declarations
        /// <summary>
        /// Mixed into every machine key and main key, and names the folder that holds the licence
        /// file, so a key made under one product name doesn't match under another.
        /// </summary>
        private string ProductName;  
      /// <summary>
      /// British culture, so stored dates are read day first, matching what getFormatedDate writes;
      /// it also formats the date stamp that GenerateMainKey appends.
      /// </summary>
      private IFormatProvider format = new CultureInfo("en-GB", false);
        /// <summary>
        /// Full path of the licence file, set once in the constructor; every read, write and delete
        /// in this class goes through it.
        /// </summary>
        private string strLicenseFile = string.Empty;
        /// <summary>
        /// SecurityCode becomes the third line of a newly created licence file. ProductVersion,
        /// when not empty, is appended after a comma to the assembly version on the first line, and
        /// IsModuleRegistered compares against it.
        /// </summary>
        public string SecurityCode = string.Empty, ProductVersion = string.Empty;
        /// <summary>
        /// When true, IsModuleRegistered replaces ProductVersion with Util.GetMajorMinorVersion of
        /// it before comparing.
        /// </summary>
        public bool IsMajorMinor = true;
        #endregion

        #region Methods

        #region Main
      public LM(string ProductName)
        {
            this.ProductName = ProductName;
            string   AppPath =System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)+ "\\" + ProductName;
            strLicenseFile = AppPath + "\\uninstall.dat";

            // Only the folder is created here; the licence file itself first appears when Register
            // writes it.
            if (!Directory.Exists(AppPath)) 
            { 
                Directory.CreateDirectory(AppPath); 
            }
        }

        /// <summary>        
        /// To generate Primary Key  
        /// </summary>        
        /// <param name="ModuleName"></param>        
        /// <returns>Primary Key</returns>
        public string GeneratePrimaryKey(string ModuleName)
        {

            string strMachineId = GenerateMachineKey();
            // The module name follows the first '#', which is where GenerateMainKey and MatchKey
            // read it back.
            string strReturnValue = strMachineId + "#" + ModuleName;
            return strReturnValue;
        }

        /// <summary>        
        /// To generate Machine Key
        /// </summary>        
        /// <returns>Machine Key</returns>
        public string GenerateMachineKey()
        {
            // The fingerprint ties keys to this product name, computer name and OS version string,
            // so a change in any of them gives a different key.
            string UnicodeString = ProductName + System.Environment.MachineName + System.Environment.OSVersion.ToString();
            Encoder encoder1 = System.Text.Encoding.Unicode.GetEncoder();
            // UTF-16 takes two bytes per char, and Length counts UTF-16 code units, so the buffer
            // is exactly large enough.
            byte[] unicodeText = new byte[UnicodeString.Length * 2];
            encoder1.GetBytes(UnicodeString.ToCharArray(), 0, UnicodeString.Length, unicodeText, 0, true);
            MD5 md5 = new MD5CryptoServiceProvider();
            byte[] result = md5.ComputeHash(unicodeText);
            StringBuilder sb = new StringBuilder();
            for (int i = 0; i < result.Length; i++)
            {
                // X2 gives two uppercase hex digits per byte, so the 16-byte MD5 result becomes a
                // 32-character string.
                sb.Append(result[i].ToString("X2"));
            }
            return sb.ToString();
        }

        #endregion

        #region Research

        /// <summary>        
        /// To generate-Main Key(This Method is used for both Registration as Well as 
        /// License File Creation)
        /// </summary>        
        /// <param name="PrimaryKey"></param>        /// <param name="ForHowManyDays"></param>        
        /// <param name="IsForCheck"></param>        
        /// <returns>Main Key</returns>
        public string GenerateMainKey(string PrimaryKey, string ForHowManyDays, bool IsForCheck)
        {
            string strPrimaryKey = PrimaryKey;
            string[] Keys = strPrimaryKey.Split('#');
            // Keys[1] is the module name carried by the primary key; it is copied unhashed into
            // the second '#' field of the result.
            string OSKey = Keys[1];

            string IntermidiateMachine,
                    IntermidiateProduct,
                    IntermidiateHowManyDays;
            // Each intermediate value is a 32-character hex digest, so the hashed prefix assembled
            // below is eight digests, 256 characters in all.
            IntermidiateMachine = GenerateIntermidiateKey(PrimaryKey);
            IntermidiateProduct = GenerateIntermidiateKey(ProductName);
            IntermidiateHowManyDays = GenerateIntermidiateKey(ForHowManyDays.ToString());
            string MachineKey = GenerateIntermidiateKey(IntermidiateMachine + IntermidiateProduct + IntermidiateHowManyDays);
            string MachineKeyFinal = GenerateIntermidiateKey(IntermidiateMachine);
            string ProductKeyFinal = GenerateIntermidiateKey(IntermidiateProduct);
            string ProductDaysFinal = GenerateIntermidiateKey(IntermidiateHowManyDays);
            string UnencryptedMainKey = GenerateIntermidiateKey(MachineKeyFinal + ProductKeyFinal + ProductDaysFinal);
            string MainKey = IntermidiateMachine + IntermidiateProduct + IntermidiateHowManyDays + MachineKey + MachineKeyFinal + ProductKeyFinal + ProductDaysFinal + UnencryptedMainKey;

            // Result so far is hashes#module#days, which is the layout MatchKey and Register split
            // on.
            MainKey = MainKey + "#" + OSKey;
            MainKey = MainKey + "#" + ForHowManyDays.ToString();
            // Issued keys get a fourth field, today's date shifted by 5. Checking keys leave it
            // out, so a rebuilt key is a prefix of an issued one and the Contains test in MatchKey
            // succeeds.
            if (!IsForCheck)
                MainKey = MainKey + "#" + Encrypt(DateTime.Today.ToString(format), 5);
            return MainKey;
        }

        /// <summary>        
        /// Used to Generate a Intermidiate Encrypted Key
        /// </summary>        
        /// <param name="str"></param>        
        /// <returns></returns>
        private string GenerateIntermidiateKey(string str)
        //Used to Generate a Intermidiate Encrypted Key
        {
            // Same digest as GenerateMachineKey, applied to any string.
            Encoder encoder1 = System.Text.Encoding.Unicode.GetEncoder();
            Byte[] unicodeText = new Byte[str.Length * 2];
            encoder1.GetBytes(str.ToCharArray(), 0, str.Length, unicodeText, 0, true);
            MD5 md5 = new MD5CryptoServiceProvider();
            Byte[] result = md5.ComputeHash(unicodeText);
            StringBuilder sb = new StringBuilder();
            for (int i = 0; i < result.Length; i++)
            {
                sb.Append(result[i].ToString("X2"));
            }
            return sb.ToString();
        }

        /// <summary>        
        /// To Match your main key licence key.
        /// </summary>        
        /// <param name="MainKey"></param>        
        /// <returns></returns>
        public int MatchKey(string MainKey)
        {
            // Field 1 is the module and field 2 the day count. The machine part isn't read from
            // the key but recomputed for this computer, so a key made on another machine fails the
            // Contains test.
            string[] Keys = MainKey.Split('#');
            string ModuleName = Keys[1];
            string HowManyDays = MainKey.Split('#')[2];
            string PrimaryKey = GeneratePrimaryKey(ModuleName);
            // A key made for 30 days on this machine returns 30, and any mismatch returns -1. A
            // key made for -99 days returns -99, which Register and IsModuleRegistered treat as
            // unlimited.
            if (MainKey.Contains(GenerateMainKey(PrimaryKey, HowManyDays, true)))
            {
                return Convert.ToInt32(HowManyDays);
            }
            else
                return -1;
        }

        /// <summary>        
        /// Releases all licences if the stored security code is a demo code or differs from the given one.
        /// </summary>        
        /// <param name="Securitycode"></param>        
        public  void DeleteIfPreviousIs_DemoVersion(string Securitycode)
        {
            try
            {

                // Nothing happens when the file is missing or empty, or when the given code is
                // empty.
                if (File.Exists(strLicenseFile) && Securitycode!="")
                {
                    FileInfo oFile = new FileInfo(strLicenseFile);
                    if (oFile.Length != 0)
                    {
                        string[] strLines = File.ReadAllLines(strLicenseFile);
                        string securitycodeFromFile = "";
                        // The decrypted third line is expected as code#tag. A file with fewer than
                        // three lines, or a third line without exactly one '#', is deleted
                        // outright.
                        if (strLines.Length >= 3)
                        {
                            securitycodeFromFile = Decrypt(strLines[2], 200);
                            string[] splitted = securitycodeFromFile.Split('#');
                            if (splitted.Length == 2)
                            {
                                // A stored code of DEMO, or any code other than the given one,
                                // also removes every licence.
                                if (splitted[0] == "DEMO" || splitted[0] != Securitycode)
                                { this.ReleaseAllLicences(); }
                            }
                            else
                                this.ReleaseAllLicences();

                        }
                        else
                            this.ReleaseAllLicences();
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        public void  WriteSecurityCode(string Securitycode)
        {
            try
            {

                // Only an existing, non-empty file with at least three lines is touched, and only
                // when its decrypted third line differs from the given code.
                if (File.Exists(strLicenseFile) && Securitycode != "")
                {
                    StringBuilder sb = new StringBuilder();
                    
                    FileInfo oFile = new FileInfo(strLicenseFile);
                    if (oFile.Length != 0)
                    {
                        string[] strLines = File.ReadAllLines(strLicenseFile);
                        string securitycodeFromFile = "";
                        if (strLines.Length >= 3)
                        {
                            securitycodeFromFile = Decrypt(strLines[2], 200);
                            if (securitycodeFromFile != Securitycode)
                            {
                                for (int i = 0; i < strLines.Length; i++)
                                {
                                    // At index 2, a tagged old code is swapped for the new one,
                                    // and a two-part line with another tag gets nothing written.
                                    // Any other third line gets the new code inserted ahead of it,
                                    // which pushes that line down one place.
                                    if (i == 2)
                                    { 
                                        string[] splitted = securitycodeFromFile.Split('#');
                                        if (splitted.Length == 2)
                                        {
                                            if (splitted[1] == "Welbetec_SecurityCode")
                                                sb.AppendLine(Encrypt(Securitycode, 200));
                                        }
                                        else
                                        {
                                            sb.AppendLine(Encrypt(Securitycode, 200));
                                            sb.AppendLine(strLines[i]);
                                        }
                                    }
                                    else
                                        sb.AppendLine(strLines[i]);
                                }
                                // The rebuilt lines replace the whole file.
                                File.WriteAllText(strLicenseFile, sb.ToString());
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

      /// <summary>
      /// Returns the part before '#' of the decrypted third line only when the part after it equals
      /// the fixed tag; every other case, including a missing file, returns an empty string.
      /// </summary>
      public  string ReadSecurityCode()
        {
            try
            {

                if (File.Exists(strLicenseFile))
                {
                    FileInfo oFile = new FileInfo(strLicenseFile);
                    if (oFile.Length != 0)
                    {
                        string[] strLines = File.ReadAllLines(strLicenseFile);
                        string securitycodeFromFile = "";
                        if (strLines.Length >= 3)
                        {
                            securitycodeFromFile = Decrypt(strLines[2], 200);
                            string[] splitted = securitycodeFromFile.Split('#');
                            if (splitted.Length == 2)
                            {
                                if (splitted[1] == "Welbetec_SecurityCode")
                                    return splitted[0];
                            }
                        }
                    }
                }
                return "";
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>        
        /// To Register if your Key is correct
        /// </summary>        
        /// <param name="MainKey"></param>        
        /// <returns></returns>
        public bool Register(string MainKey)
        {
            try
            {

                string[] Keys = MainKey.Split('#');
                string ProductVersion = "";
                // Exactly four '#' fields are required, so only keys issued with the date stamp,
                // from GenerateMainKey with IsForCheck false, can be registered.
                if (Keys.Length != 4)   
                    return false;
                string strModuleName = Keys[1];

                string machinename = System.Environment.MachineName;

                int i = MatchKey(MainKey);

                // -99 is let through as the unlimited marker. A key for 0 days registers here but
                // is then rejected by IsModuleRegistered, which needs at least 1.
                if (i < 0 && i != -99)
                //If the key doesn't match
                {
                    return false;
                }

                StringBuilder sb = new StringBuilder();
                if (File.Exists(strLicenseFile))
                //Uninstall file exists, possibly empty
                {
                    FileInfo oFile = new FileInfo(strLicenseFile);
                    // For an empty file, the header is written first. ReadAllLines then returns no
                    // lines, so only the new module line follows it.
                    if (oFile.Length == 0)
                    {
                        if (this.ProductVersion != "")
                            ProductVersion = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() + "," + this.ProductVersion;
                        else
                            ProductVersion = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString();
                        sb.AppendLine(Encrypt(ProductVersion, 200));
                        sb.AppendLine(Encrypt(machinename, 200));
                        sb.AppendLine(Encrypt(SecurityCode, 200));
                    }
                    string[] strLines = File.ReadAllLines(strLicenseFile);
                    string[] strDecryptedLines = new string[strLines.Length];
                    for (int j = 0; j < strLines.Length; j++)
                    {
                        strDecryptedLines[j] = Decrypt(strLines[j], 200);
                    }
                    bool replaced = false;
                    foreach (string line in strDecryptedLines)
                    {
                        // Any line containing the module name as a substring is replaced by a
                        // fresh module#days#date line, so re-registering restarts that module's
                        // count from today.
                        if (line.Contains(strModuleName))
                        {
                            replaced = true;
                        //If Module Name is found in license file
                            sb.AppendLine(Encrypt(strModuleName + "#" + i + "#" + getFormatedDate(System.DateTime.Today), 200));
                        }
                        else
                        {
                            sb.AppendLine(Encrypt(line, 200));

                        }
                    }
                    // A module not yet in the file is appended after the existing lines.
                    if(!replaced)
                        sb.AppendLine(Encrypt(strModuleName + "#" + i + "#" + getFormatedDate(System.DateTime.Today), 200));
                }
                else
                //First Application call or Uninstall file has been deleted
                {
                    // New file: the three header lines, then the single module line.
                    if (this.ProductVersion != "")
                        ProductVersion = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() + "," + this.ProductVersion;
                    else
                        ProductVersion = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString();
                    sb.AppendLine(Encrypt(ProductVersion, 200));
                    sb.AppendLine(Encrypt(machinename, 200));
                    sb.AppendLine(Encrypt(SecurityCode, 200));
                    
                    sb.AppendLine(Encrypt(strModuleName + "#" + i + "#" + getFormatedDate(System.DateTime.Today), 200));

                }
                File.WriteAllText(strLicenseFile, sb.ToString());
                return true;
            }
            catch 
            {
                // Any exception, including a non-numeric day field in MatchKey, is reported as a
                // failed registration rather than thrown.
                return false;
            }



        }

        private string getFormatedDate(DateTime date)
        {
            string dt;
            // Day-month-year with '-' separators and no zero padding; IsModuleRegistered parses it
            // with the British culture, so the day comes first.
            dt = date.Day + "-" + date.Month + "-" + date.Year;
            return dt;
        }


        /// <summary>        
        /// To Call before calling any function from dll        
        /// </summary>        
        /// <returns>Does Modules need to be registered or not</returns>
        public bool IsModuleRegistered(string moduleName)
        {

            try
            {
                //Added for checking Majorversion or Major-Minor version
                if (IsMajorMinor == true)
                {
                    // This reassigns the public field on every call.
                    ProductVersion = Util.GetMajorMinorVersion(ProductVersion);
                }
                if (!File.Exists(strLicenseFile))
                {
                    //Contains not even header information about Machine Name
                    return false;
                }
                //If the license contains only the header information.
                string[] strLines = File.ReadAllLines(strLicenseFile);
                string[] strDecryptedLines = new string[strLines.Length];
                // Fewer than three lines means the header itself is incomplete.
                if (strLines.Length < 3)
                {
                    // i.e, Only machine name and two security codes are present
                    return false;
                }
                for (int i = 0; i < strLines.Length; i++)
                {
                    strDecryptedLines[i] = Decrypt(strLines[i], 200);
                }
                string[] strversion = strDecryptedLines[0].Split(',');
                if (strversion.Length == 2)
                {
                    if (strversion[1].ToString() != this.ProductVersion)
                        return false;
                }
                string machineName = System.Environment.MachineName;
                // A blank stored machine name skips this check.
                if (strDecryptedLines[1] != "" && machineName != strDecryptedLines[1])
                {
                    //Machine name isn't the same
                    return false;
                }
                int howManyDaysLeft = 0;
                StringBuilder sb = new StringBuilder();
                bool strUpdate = false;
                foreach (string line in strDecryptedLines)
                {
                    if (line.Contains(moduleName))
                    {
                        string[] strLineArray = line.Split('#');
                        // A matching line must have exactly three fields, or the module is
                        // rejected.
                        if (strLineArray.Length != 3)
                        {
                            return false;
                        }
                        moduleName = strLineArray[0];
                        howManyDaysLeft = Convert.ToInt32(strLineArray[1]);
                        DateTime previousCallDate = Convert.ToDateTime(strLineArray[2],format);

                        // Unlimited licences return before the file is rewritten, so their stored
                        // date never changes.
                        if (howManyDaysLeft == -99)
                        { 
                            return true; 
                        }

                        // A stored date later than today rejects the module.
                        if (previousCallDate > DateTime.Today)
                        {
                            return false;
                        }

                        if (howManyDaysLeft < 1)
                        {
                            return false;
                        }
                        // Example: 30 days were stored and the last call was 4 days ago, so 26 is
                        // saved with today's date. A result below 1 rejects the module, and the
                        // file isn't rewritten.
                        TimeSpan tsDiff = DateTime.Today.Subtract(previousCallDate);
                        howManyDaysLeft = howManyDaysLeft - tsDiff.Days;

                        if (howManyDaysLeft < 1)
                        {
                            return false;
                        }
                        sb.AppendLine(Encrypt(moduleName + "#" + howManyDaysLeft + "#" + getFormatedDate(System.DateTime.Today), 200));
                        strUpdate = true;
                    }
                    else
                    {
                        sb.AppendLine(Encrypt(line, 200));
                    }
                }
                // The file is rewritten even when no module line matched, and in that case the
                // result is false.
                File.WriteAllText(strLicenseFile, sb.ToString());
                return strUpdate;
            }
            catch
            {
                return false;
            }
        }
        #region Encryption and Decryption
        /// <summary>
        /// Adds Shift to each UTF-16 code unit; with 200, 'A' (65) becomes code 265. The char cast
        /// keeps only the low 16 bits, so Decrypt with the same Shift restores the text.
        /// </summary>
        public string Encrypt(string strValue, int Shift)
        {
            int letterAscii;
            int shiftLetterAscii;
            string EncryptedText = "";
            char[] strValueArray = strValue.ToCharArray();
            for (int i = 0; i <= strValueArray.Length - 1; i++)
            {
                letterAscii = strValueArray[i];
                shiftLetterAscii = letterAscii + Shift;
                EncryptedText = EncryptedText + (char)shiftLetterAscii;
            }
            return EncryptedText;
        }
       
        /// <summary>
        /// Reverses Encrypt and must use the same Shift: 200 for file lines, 5 for the date field
        /// of keys.
        /// </summary>
        public string Decrypt(string strValue, int Shift)
        {
            int letterAscii;
            int shiftLetterAscii;
            string DecryptedText = "";
            char[] strValueArray = strValue.ToCharArray();
            for (int i = 0; i <= strValueArray.Length - 1; i++)
            {
                letterAscii = strValueArray[i];
                shiftLetterAscii = letterAscii - Shift;
                DecryptedText = DecryptedText + (char)shiftLetterAscii;
            }
            return DecryptedText;
        } 
        #endregion

        /// <summary>        
        /// Surrender Product        
        /// </summary>        
        public void ReleaseAllLicences()
        {
            try
            {
                // Removes every module together with the header; errors while deleting are
                // ignored.
                File.Delete(strLicenseFile);
            }
            catch
            {
            }
        }

        public void ReleaseModuleLicences(List<string> SurrenderModuleList)
        {
            try
            {
                if (!File.Exists(strLicenseFile))
                {
                    return;
                }
                string[] strLines = File.ReadAllLines(strLicenseFile);
                string[] strDecryptedLines = new string[strLines.Length];
                int number_of_modles = 0;
                // Requires the three header lines plus at least one module line.
                if (strLines.Length < 4)
                {
                    return;
                }
                for (int i = 0; i < strLines.Length; i++)
                {
                    strDecryptedLines[i] = Decrypt(strLines[i], 200);
                }

                StringBuilder sb = new StringBuilder();
                foreach (string line in strDecryptedLines)
                {
                    string[] strLineArray = line.Split('#');

                    // Only three-field lines are treated as module entries and dropped when named
                    // in the list; every other line is kept.
                    if (strLineArray.Length == 3)
                    {
                        if (SurrenderModuleList.Contains(strLineArray[0]) == false)
                        {
                            sb.AppendLine(Encrypt(line, 200));
                            number_of_modles = number_of_modles + 1;
                        }
                    }
                    else
                    {
                        sb.AppendLine(Encrypt(line, 200));
                        number_of_modles = number_of_modles + 1;
                    }
                    
                }

                // The count includes the header lines, so fewer than four means no module is left
                // and the file is deleted. For example, a header plus two modules with both
                // surrendered leaves three lines, and the file is deleted.
                if (number_of_modles >= 4)
                    File.WriteAllText(strLicenseFile, sb.ToString());
                else
                    File.Delete(strLicenseFile); 
            }
            catch
            {
            }
        }

        /// <summary>
        /// MD5 hex of a fixed prefix plus the product name. No machine data goes in, so the token
        /// is the same on every computer for a given product.
        /// </summary>
        public string GetWebSToken()
        {
           string StrToken = "Welbetec";
            StrToken += ProductName ;
            Encoder encoder1 = System.Text.Encoding.Unicode.GetEncoder();
            byte[] unicodeText = new byte[StrToken.Length * 2];
            encoder1.GetBytes(StrToken.ToCharArray(), 0, StrToken.Length, unicodeText, 0, true);
            MD5 md5 = new MD5CryptoServiceProvider();
            byte[] result = md5.ComputeHash(unicodeText);
            StringBuilder sb = new StringBuilder();
            for (int i = 0; i < result.Length; i++)
            {
                sb.Append(result[i].ToString("X2"));
            }
            return sb.ToString();
        }

        /// <summary>        
        /// To register Module for Demo Version For 30 days        
        /// </summary>        
        /// <param name="ModuleName"></param>        
        /// <returns></returns>
        public bool RegisterModuleForDemoVersion(string ModuleName)
        {
            // Builds a 30-day, date-stamped key for this machine and registers it at once, so no
            // key has to be entered.
            string PrimaryKey = GeneratePrimaryKey(ModuleName);
            string MainKey = GenerateMainKey(PrimaryKey, "30", false);
            return Register(MainKey);
        }
        #endregion

        #endregion


    }
}
