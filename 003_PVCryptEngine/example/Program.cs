// Example: each job of PVCryptEngine on the text given as the first argument.
// Data protection uses CurrentUser scope: run with HOME set to a temporary folder (Mono keeps the key under $HOME/.config/.mono).
using System;
using System.Security.Cryptography;
using PVCryptEngine;

class Program
{
    static void Main(string[] args)
    {
        string text = args.Length > 0 ? args[0] : "Zażółć gęślą jaźń";
        Console.WriteLine("Text:    " + text);

        // AES and DES: encrypt to Base64 and back, with a fresh key and IV.
        using (var aesKey = Aes.Create())
        using (var aes = CAesCryptoEngine.Create(new CBaseCryptoEngine.CCryptParams(Convert.ToBase64String(aesKey.Key), Convert.ToBase64String(aesKey.IV))))
        {
            string enc = null;
            if (aes.EncryptToBase64String(text, ref enc))
                Console.WriteLine("AES:     " + enc + " -> " + aes.DecryptFromBase64String(enc));
            else
                Console.WriteLine("AES:     text refused");
        }
        using (var desKey = DES.Create())
        using (var des = CDesCryptoEngine.Create(new CBaseCryptoEngine.CCryptParams(Convert.ToBase64String(desKey.Key), Convert.ToBase64String(desKey.IV))))
        {
            byte[] enc = null;
            string dec = null;
            if (des.EncryptToBytes(text, ref enc) && des.DecryptFromBytes(enc, ref dec))
                Console.WriteLine("DES:     " + enc.Length + " bytes -> " + dec);
            else
                Console.WriteLine("DES:     text refused");
        }

        // RSA: sign with a new key pair, verify the text and a changed text.
        CRsaCryptoEngine.CRsaParams rsaParams = null;
        CRsaCryptoEngine.CreateNewRsaParams(ref rsaParams);
        var rsa = CRsaCryptoEngine.Create(rsaParams);
        string signature = null;
        rsa.CreateSignature(text, ref signature);
        Console.WriteLine("RSA:     signature valid " + rsa.VerifySignature(text, signature) + ", for changed text " + rsa.VerifySignature(text + "!", signature));

        // SHA-512: hash and check.
        string hash = null;
        CSha512.CreateHash(text, ref hash);
        Console.WriteLine("SHA-512: " + hash + " valid " + CSha512.IsValidHash(text, hash));

        // Data protection, CurrentUser scope.
        string protectedText = CWinCryptoEngine.EncryptToBase64String(text, DataProtectionScope.CurrentUser);
        Console.WriteLine("Protect: " + protectedText.Length + " chars -> " + CWinCryptoEngine.DecryptFromBaseString(protectedText, DataProtectionScope.CurrentUser));
    }
}
