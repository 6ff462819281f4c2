/*
 * Wraps .NET cryptography in small classes that report failure through a false, null or empty
 * return instead of an exception. CBaseCryptoEngine holds a symmetric provider and a text
 * encoding; its methods turn text into encoded bytes, run one TransformFinalBlock and optionally
 * Base64 the result, while CAesCryptoEngine and CDesCryptoEngine build that provider from the
 * Base64 key and IV in CCryptParams. CPvOldSimpleCrypt runs DES with a key and vector fixed inside
 * the class. CRsaCryptoEngine signs and verifies SHA-256 hashes with a key pair kept as Base64
 * strings in CRsaParams, CSha512 hashes and compares text, and CWinCryptoEngine wraps Windows data
 * protection.
 */
using System;
using System.Text;

using System.Security.Cryptography;

namespace PVCryptEngine
{
    /// <summary>
    /// AES engine whose constructors are protected, so outside code obtains instances only through
    /// Create.
    /// </summary>
    public class CAesCryptoEngine : CBaseCryptoEngine
    {

        protected CAesCryptoEngine(AesCryptoServiceProvider lProvider) : base (lProvider ) { }



        protected CAesCryptoEngine(SymmetricAlgorithm lProvider, System.Text.Encoding lEncoding ) : base ( lProvider, lEncoding ) { }







        /// <summary>
        /// Decodes the Base64 key and IV into an AES provider; a null lParams, bad Base64 or a key
        /// or IV of a length AES rejects all land in the catch and yield null. For example, a
        /// 24-character Base64 key decodes to 16 bytes and selects AES-128, while the IV must
        /// decode to exactly 16 bytes.
        /// </summary>
        public static CAesCryptoEngine Create ( CBaseCryptoEngine.CCryptParams lParams, System.Text.Encoding lEncoding = null )
        {
            try
            {
                var lProvider = new AesCryptoServiceProvider
                {
                    Key = Convert.FromBase64String(lParams.Key),
                    IV = Convert.FromBase64String(lParams.IV)
                };

                // A null encoding picks the one-argument constructor, which leaves the base
                // default of UTF-8.
                return  Microsoft.VisualBasic.Information.IsNothing(lEncoding) ? new CAesCryptoEngine(lProvider) : new CAesCryptoEngine(lProvider, lEncoding);
            
            }
            catch (Exception e)
            {
                
            }
            
            return null;

        }

    }







    /// <summary>
    /// Shared engine for a symmetric provider; the provider is owned by this object and released in
    /// Dispose, and the encoding decides how text maps to bytes on both the encrypt and decrypt
    /// side, so both ends must use the same one.
    /// </summary>
    public abstract class CBaseCryptoEngine : IDisposable
    {

        private SymmetricAlgorithm mvarProvider;

        /// <summary>
        /// Protected so a derived constructor can replace the UTF-8 default after the base
        /// constructor has run.
        /// </summary>
        protected System.Text.Encoding mvarEncoding;

        protected CBaseCryptoEngine(SymmetricAlgorithm lProvider)
        {

            this.mvarEncoding = System.Text. Encoding.UTF8;

            this.mvarProvider = lProvider;
            
        }


        /// <summary>
        /// Falls back to UTF-8 when lEncoding is null, so the stored encoding is never null.
        /// </summary>
        protected CBaseCryptoEngine(SymmetricAlgorithm lProvider, System.Text.Encoding lEncoding)
        {
            this. mvarEncoding = System.Text.Encoding.UTF8;
            this.mvarProvider = lProvider;
            if (! Microsoft.VisualBasic.Information.IsNothing(lEncoding))
            {
                this.mvarEncoding = lEncoding;
            }

        }



        /// <summary>
        /// Returns true only when EncryptToBytes succeeded; on failure the ref argument is left
        /// untouched and false is returned.
        /// </summary>
        public bool EncryptToBase64String ( string lText, ref string lEncryptedBase64String )
        {
            try
            {
                byte[] lBytes = null;

                if (this.EncryptToBytes(lText, ref lBytes))
                {
                    lEncryptedBase64String = Convert.ToBase64String(lBytes);
                    return  true;
                }
            }
            catch (Exception e)
            {
            }

            return  false;
        }



        /// <summary>
        /// Encrypts with the provider's current mode and padding, which by default for the AES and
        /// DES providers is CBC with PKCS7 padding. The output is then rounded up to the next whole
        /// block: "hello" in UTF-8 is 5 bytes and becomes 16 bytes under AES, and 16 input bytes
        /// become 32.
        /// </summary>
        public bool EncryptToBytes ( string lText, ref byte[] lEncryptedBytes )
        {
            // The Visual Basic comparison treats null the same as an empty string, so both return
            // false without setting lEncryptedBytes.
            if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString( lText, "", false) != 0)
            {
                try
                {
                    // A new encryptor per call starts from the stored IV each time, so the same
                    // text and key always give the same bytes.
                    ICryptoTransform encryptor = this.mvarProvider.CreateEncryptor();

                    byte[] lBytes = this.mvarEncoding.GetBytes(lText);
                    lEncryptedBytes = encryptor.TransformFinalBlock(lBytes, 0, lBytes.Length);

                    return  true;
                }
                catch (Exception e)
                {

                }
            }
            return  false;
        }




        /// <summary>
        /// Decryption needs the same key, IV, mode and encoding used to encrypt; a wrong key
        /// usually fails the padding check and lands in the catch, returning false.
        /// </summary>
        public bool DecryptFromBytes ( byte[] lBytes, ref string lDecryptedString )
        {
            if (lBytes.Length > 0)
            {
                try
                {
                    ICryptoTransform decryptor = this.mvarProvider.CreateDecryptor();
                    byte[] lDecryptedBytes = decryptor.TransformFinalBlock(lBytes, 0, lBytes.Length);

                    lDecryptedString = this.mvarEncoding.GetString(lDecryptedBytes);

                    return  true;
                }
                catch (Exception e)
                {

                }
            }

            return  false;
        }



        /// <summary>
        /// Bad Base64 throws inside the try and returns false, leaving lDecryptedString unchanged.
        /// </summary>
        public bool DecryptFromBase64String ( string lEncryptedBase64String, ref string lDecryptedString )
        {
            try
            {
                if (this.DecryptFromBytes(Convert.FromBase64String(lEncryptedBase64String), ref lDecryptedString))
                {
                    return  true;
                }
            }
            catch (Exception e)
            {
            }

           return  false;
        }




        /// <summary>
        /// Overload that returns the plain text directly; it returns an empty string on any
        /// failure, which callers cannot tell apart from decrypting an empty result.
        /// </summary>
        public string DecryptFromBase64String ( string lEncryptedBase64String )
        {
            try
            {
                var lStr = "";

                if (this.DecryptFromBytes(Convert.FromBase64String(lEncryptedBase64String), ref lStr))
                {
                    return  lStr;
                }
            }
            catch (Exception e)
            {
            }

            return  "";

        }




        #region  IDisposable Support

        private bool disposedValue = false; // 다중 호출을 검색하려면

        /// <summary>
        /// The provider is disposed only on the first call with disposing true; the flag is set
        /// afterwards regardless, so later calls do nothing.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (!this.disposedValue)
            {
                if (disposing)
                {
                    this.mvarProvider.Dispose();

                }
            }

            this.disposedValue = true;
        }




        /// <summary>
        /// Releases the provider and suppresses finalization; the engine should not be used for
        /// encryption afterwards.
        /// </summary>
        public void Dispose()
        {
            this.Dispose(true);
            GC.SuppressFinalize(this);
        }

        #endregion



        /// <summary>
        /// Key and IV as Base64 text, decoded by the Create factories of the AES and DES engines.
        /// </summary>
        public class CCryptParams
        {

            public string Key;

            public string IV;

            public CCryptParams()
            {
                this.Key = "";
                this.IV = "";
            }


            public CCryptParams ( string lBase64Key, string lBase64IV )
            {
                this.Key = "";
                this.IV = "";
                this.Key = lBase64Key;
                this.IV = lBase64IV;
            }




        }





    }



    /// <summary>
    /// DES engine that defaults to UTF-16 (Encoding.Unicode) instead of the base UTF-8.
    /// </summary>
    public class CDesCryptoEngine : CBaseCryptoEngine
    {

        /// <summary>
        /// Runs after the base constructor set UTF-8 and overrides it, so every engine built by
        /// Create uses UTF-16; "abc" is then 6 bytes and encrypts to one 8-byte DES block.
        /// </summary>
        protected CDesCryptoEngine(DESCryptoServiceProvider lProvider) : base (lProvider ) 
        {
            this. mvarEncoding = System.Text. Encoding.Unicode;
        }





        protected CDesCryptoEngine(SymmetricAlgorithm lProvider, System.Text.Encoding lEncoding) : base (lProvider, lEncoding ) { }







        /// <summary>
        /// Same pattern as the AES factory but with no encoding parameter; DES requires an 8-byte
        /// key and an 8-byte IV, and anything else ends in the catch and returns null.
        /// </summary>
        public static CDesCryptoEngine Create ( CBaseCryptoEngine.CCryptParams lParams )
        {
            try
            {

                var lProvider = new DESCryptoServiceProvider
                {
                    Key = Convert.FromBase64String(lParams.Key),
                    IV = Convert.FromBase64String(lParams.IV)
                };

                return  new CDesCryptoEngine(lProvider);

            }
            catch (Exception e)
            {

            }

            return  null;
        }

    }



    /// <summary>
    /// DES with a key built by GetKey and a fixed 8-byte vector, using UTF-16 text and Base64
    /// strings at its outer edge.
    /// </summary>
    public class CPvOldSimpleCrypt
    {

        private byte[] mvarKey;

        private byte[] mvarVector;


        internal CPvOldSimpleCrypt()
        {
            // The vector is fixed here; the key is rebuilt on every EnCrypt or DeCrypt call, so
            // both sides must keep these values unchanged to stay compatible.
            this.mvarVector =  new byte[ 8 ]{ 9, 8, 8, 7, 34, 36, 74, 67 } ;
        }



        /// <summary>
        /// Returns null for null or empty text (the Visual Basic comparison treats them alike);
        /// EncryptString then turns that null into an empty string through its catch.
        /// </summary>
        internal byte[] EnCrypt ( string lSrcString )
        {
            byte[] lSrcBytes;
            byte[] lDstBytes = null;
            var lDES = new System.Security.Cryptography.DESCryptoServiceProvider();
            if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString( lSrcString, "", false) != 0)
            {

                var lUnicode = new System.Text.UnicodeEncoding();

                lSrcBytes = lUnicode.GetBytes(lSrcString);

                // GetKey(8) always yields the same 8 bytes, so the key is identical on every call.
                this.mvarKey = this.GetKey( 8 );

                lDstBytes = lDES.CreateEncryptor (  this.mvarKey, this.mvarVector ).TransformFinalBlock( lSrcBytes, 0, lSrcBytes.Length);




            }
            return  lDstBytes;
        }


        /// <summary>
        /// A null lSrcData throws on .Length; DecryptString catches this and returns an empty
        /// string.
        /// </summary>
        internal string DeCrypt ( byte[] lSrcData )
        {
            string lDstString = "";

            byte[] lDst_Bytes;

            var lDES = new System.Security.Cryptography.DESCryptoServiceProvider();

            if ( lSrcData.Length > 0)
            {
                this.mvarKey = this.GetKey( 8 );
                lDst_Bytes = lDES.CreateDecryptor (  this.mvarKey, this.mvarVector ).TransformFinalBlock( lSrcData, 0, lSrcData.Length);

                var orgUnicode = new System.Text.UnicodeEncoding();

                lDstString = orgUnicode.GetString( lDst_Bytes );

            }

            return  lDstString;
        }


        /// <summary>
        /// Fills an array of lIntLength bytes with their own indexes: for 8 the upper bound is 7
        /// and the result is 0,1,2,3,4,5,6,7.
        /// </summary>
        private byte[] GetKey ( int lIntLength )
        {
            int i;
            byte[] lBytes = new byte[ lIntLength - 1 + 1 ]; 
            {
                int _last13 =  lBytes.GetUpperBound ( 0 ) ;
                for (i = 0; i <= _last13; i++)
                {
                    lBytes[i] = (byte)i;
                }
            }

            return  lBytes;
        }


        /// <summary>
        /// Any failure, including the null that EnCrypt returns for empty input, yields an empty
        /// string.
        /// </summary>
        internal string EncryptString ( string lStr )
        {
            string lString = "";
            try
            {
                lString = Convert.ToBase64String(EnCrypt(lStr));
            }
            catch (Exception e)
            {

            }

            return  lString;

        }



        /// <summary>
        /// Bad Base64 or a failed decryption yields an empty string instead of an exception.
        /// </summary>
        internal string DecryptString ( string lStr )
        {
            string lString = "";
            try
            {
                lString = this.DeCrypt(Convert.FromBase64String(lStr));
            }
            catch (Exception e)
            {

            }

            return  lString;

        }

    }








    /// <summary>
    /// Signs and verifies text with RSA PKCS#1 v1.5 over SHA-256, reading keys from a CRsaParams on
    /// each call instead of keeping an RSA object.
    /// </summary>
    public class CRsaCryptoEngine
    {

        private CRsaParams mvarRsaParams;

        private System.Text.Encoding mvarEncoding;

        protected CRsaCryptoEngine(CRsaParams lRsaParams, System.Text.Encoding lEncoding = null )
        {
            this. mvarEncoding = System.Text. Encoding.UTF8;

            this.mvarRsaParams = lRsaParams;

            if (!Microsoft.VisualBasic.Information.IsNothing (lEncoding))
            {
                this.mvarEncoding = lEncoding;
            }

        }




        /// <summary>
        /// Returns null when lRsaParams is null; key material is not checked here, so bad keys only
        /// show up later as false from CreateSignature or VerifySignature.
        /// </summary>
        public static CRsaCryptoEngine Create ( CRsaParams lRsaParams, System.Text.Encoding lEncoding = null )
        {
            try
            {

                if (Microsoft.VisualBasic.Information.IsNothing(lRsaParams))
                {
                    return  null;
                }

                return  new CRsaCryptoEngine(lRsaParams, lEncoding);

            }
            catch (Exception e)
            {

            }

            return  null;

        }






        /// <summary>
        /// Hashing happens before the try, so an exception there, such as from a null lText in
        /// GetBytes, reaches the caller instead of returning false. With a 2048-bit key the
        /// signature is 256 bytes, which is 344 Base64 characters.
        /// </summary>
        public bool CreateSignature ( string lText, ref string lSignatureBase64String )
        {
            var lBoolResult = false;

            var lSha256Hasher = SHA256.Create();

            var lBytes = this.mvarEncoding. GetBytes ( lText );

            var lHashBytes = lSha256Hasher.ComputeHash(lBytes);

            try
            {
                // Needs all eight private fields; if PrivateKeyRsaParameters fell back to an empty
                // struct, creating the key throws and the method returns false.
                using (var lRsa = RSA.Create(mvarRsaParams.PrivateKeyRsaParameters))
                {
                    var formatter = new System.Security.Cryptography.RSAPKCS1SignatureFormatter(lRsa);
                    formatter.SetHashAlgorithm("SHA256");

                    var lSignatureBytes = formatter.CreateSignature(lHashBytes);
                    lSignatureBase64String = Convert.ToBase64String(lSignatureBytes);
                    lBoolResult = true;
                }
            }
            catch (Exception e)
            {
                lBoolResult = false;
            }

            return  lBoolResult;

        }





        /// <summary>
        /// Uses only Modulus and Exponent, so a CRsaParams holding just the public half is enough
        /// to verify. Text and signature must match byte for byte under the same encoding used to
        /// sign, or false is returned.
        /// </summary>
        public bool VerifySignature(string lText, string lSignatureBase64String)
        {
            var boolResult = false;

            try
            {

                var lBytesOfsignature = Convert.FromBase64String(lSignatureBase64String);

                var lSha256Hasher = System.Security.Cryptography.SHA256.Create();

                var lhashbytes = lSha256Hasher.ComputeHash(this.mvarEncoding.GetBytes(lText));

                using (var lRsa = System.Security.Cryptography.RSA.Create())
                {
                    lRsa.ImportParameters(this.mvarRsaParams. PublicKeyRsaParameters );

                    var formatter = new System.Security.Cryptography.RSAPKCS1SignatureDeformatter(lRsa);
                    formatter.SetHashAlgorithm("SHA256");
                    boolResult = formatter.VerifySignature(lhashbytes, lBytesOfsignature);

                }
            }
            catch (Exception e)
            {
                boolResult = false;
            }

            return  boolResult;

        }





        /// <summary>
        /// Creates a fresh 2048-bit key pair and stores its parts as Base64; on failure lRsaParams
        /// keeps whatever it held before.
        /// </summary>
        public static bool CreateNewRsaParams(ref CRsaParams lRsaParams)
        {
            bool boolResult = false;

            using (var lRsa = RSA.Create( 2048) )
            {
                try
                {

                    // The private export already includes Modulus and Exponent, so the single
                    // object built below serves both signing and verifying.
                    var lPrivateKeyRsaParameters = lRsa.ExportParameters(true);
                    var lPublicKeyRsaParameters = lRsa.ExportParameters( false );

                    lRsaParams = new CRsaParams
                    {
                        D = Convert.ToBase64String( lPrivateKeyRsaParameters.D),
                        DP = Convert.ToBase64String( lPrivateKeyRsaParameters.DP),
                        DQ = Convert.ToBase64String( lPrivateKeyRsaParameters.DQ),
                        Exponent = Convert.ToBase64String( lPrivateKeyRsaParameters.Exponent),
                        InverseQ = Convert.ToBase64String( lPrivateKeyRsaParameters.InverseQ),
                        Modulus = Convert.ToBase64String( lPrivateKeyRsaParameters.Modulus),
                        P = Convert.ToBase64String( lPrivateKeyRsaParameters.P),
                        Q = Convert.ToBase64String( lPrivateKeyRsaParameters.Q)
                    };

                    boolResult = true;
                }
                catch (Exception e)
                {
                    boolResult = false;

                }
            }

            return  boolResult;
        }








        /// <summary>
        /// RSA key parts as Base64 strings, for example for storage as text; the properties below
        /// convert them back into RSAParameters.
        /// </summary>
        public class CRsaParams
        {
            public string D;

            public string DP;

            public string DQ;

            public string Exponent;

            public string InverseQ;

            public string Modulus;

            public string P;

            public string Q;

            public CRsaParams()
            {
                this.D = "";
                this.DP = "";
                this.DQ = "";
                this.Exponent = "";
                this.InverseQ = "";
                this.Modulus = "";
                this.P = "";
                this.Q = "";
            }

            /// <summary>
            /// Any field that is not valid Base64 sends the getter to a default RSAParameters with
            /// null arrays, which the RSA calls then reject.
            /// </summary>
            public System. Security. Cryptography. RSAParameters PrivateKeyRsaParameters
            {
                get
                {

                    try
                    {

                        return  new System.Security.Cryptography.RSAParameters
                        {
                            D = Convert.FromBase64String(this.D),
                            DP = Convert.FromBase64String(this.DP),
                            DQ = Convert.FromBase64String(this.DQ),
                            Exponent = Convert.FromBase64String(this.Exponent),
                            InverseQ = Convert.FromBase64String(this.InverseQ),
                            Modulus = Convert.FromBase64String(this.Modulus),
                            P = Convert.FromBase64String(this.P),
                            Q = Convert.FromBase64String(this.Q)
                        };
                    }
                    catch (Exception e)
                    {
                    }

                    return  new System.Security.Cryptography.RSAParameters();

                }
            }

            /// <summary>
            /// Public half only: Exponent and Modulus, so the private fields may be empty here.
            /// </summary>
            public System.Security.Cryptography.RSAParameters PublicKeyRsaParameters
            {
                get
                {
                    try
                    {
                        return  new System.Security.Cryptography.RSAParameters
                        {
                            Exponent = Convert.FromBase64String(this.Exponent),
                            Modulus = Convert.FromBase64String(this.Modulus)
                        };
                    }
                    catch (Exception e)
                    {
                    }


                    return new System.Security.Cryptography.RSAParameters();
                }
            }
        }





    }






    /// <summary>
    /// Hashes UTF-8 text with SHA-512 and compares against a stored Base64 hash.
    /// </summary>
    public class CSha512
    {

        public CSha512()
        {
        }



        /// <summary>
        /// A SHA-512 digest is 64 bytes, so the Base64 result is always 88 characters. A null lText
        /// throws inside the try and returns false, leaving lBase64Hash unchanged.
        /// </summary>
        public static bool CreateHash(string lText, ref string lBase64Hash)
        {
            using (var lSha512 = new SHA512Managed())
            {
                try
                {

                    lBase64Hash = System.Convert.ToBase64String(lSha512.ComputeHash(System.Text.Encoding.UTF8.GetBytes(lText)));
                }
                catch (Exception e)
                {
                    return  false;
                }
            }

            return  true;
        }



        public static bool IsValidHash ( string lSrcString, string lBase64Hash )
        {
            var lString = "";

            if (CSha512.CreateHash( lSrcString, ref lString ))
            {
                // A binary, case-sensitive comparison, which matters because Base64 is
                // case-sensitive; a null lBase64Hash compares as an empty string and so never
                // matches.
                return  Microsoft.VisualBasic.CompilerServices.Operators.CompareString(lString, lBase64Hash, false) == 0;
            }
            else
            {
                return false;
            }
        }

    }


    /// <summary>
    /// Wraps Windows DPAPI (ProtectedData) with no extra entropy, converting text as UTF-8 and the
    /// protected bytes as Base64.
    /// </summary>
    public class CWinCryptoEngine
    {

        public CWinCryptoEngine()
        {
        }


        /// <summary>
        /// The default LocalMachine scope binds the data to this computer, so a result can be
        /// decrypted on the same machine but not on another; any failure returns an empty string.
        /// </summary>
        public static string EncryptToBase64String ( string lText, System.Security.Cryptography.DataProtectionScope lScope = System.Security.Cryptography.DataProtectionScope.LocalMachine )
        {
            try
            {

                var lBytes = System.Security.Cryptography.ProtectedData.Protect(System.Text.Encoding.UTF8.GetBytes(lText), null, lScope);

                return Convert.ToBase64String(lBytes);
            }
            catch (Exception e)
            {

            }

            return "";

        }



        /// <summary>
        /// Must use the same scope as the encrypting call; bad Base64, data from another machine or
        /// user, or a scope mismatch all return an empty string.
        /// </summary>
        public static string DecryptFromBaseString(string lBase64String, System.Security.Cryptography.DataProtectionScope lScope = System.Security.Cryptography.DataProtectionScope.LocalMachine)
        {
            try
            {
                var lBytes = System.Security.Cryptography.ProtectedData.Unprotect(Convert.FromBase64String(lBase64String), null, lScope);

                return  System.Text.Encoding.UTF8.GetString(lBytes);
            }
            catch (Exception e)
            {

            }

            return  "";

        }




    }


}
