/*
 * xUnit tests for PVCryptEngine. AES and DES must round-trip a Polish text with fixed keys. The
 * factory methods must return null for unusable key material. Decryption with a wrong key or bad
 * input, and encryption of an empty string, must report failure without touching their ref
 * arguments. An RSA signature must fail to verify after one bit changes. SHA-512 must give a fixed
 * Base64 digest for "abc". Data protection must round-trip with its key store moved into a
 * temporary folder.
 */
using System;
using System.IO;
using System.Security.Cryptography;
using PVCryptEngine;
using Xunit;

public class PVCryptEngineTests
{
    // Fixed keys, so the wrong-key case fails the same way on every run.
    static readonly CBaseCryptoEngine.CCryptParams AesParams = new CBaseCryptoEngine.CCryptParams(
        "AAECAwQFBgcICQoLDA0ODxAREhMUFRYXGBkaGxwdHh8=", "oKGio6SlpqeoqaqrrK2urw==");
    static readonly CBaseCryptoEngine.CCryptParams DesParams = new CBaseCryptoEngine.CCryptParams("AQIDBAUGBwg=", "CAcGBQQDAgE=");
    const string Text = "Zażółć gęślą jaźń";

    [Fact]
    public void Aes_RoundTrip()
    {
        using (var aes = CAesCryptoEngine.Create(AesParams))
        {
            string enc = null;
            Assert.True(aes.EncryptToBase64String(Text, ref enc));
            Assert.NotEqual(Text, enc);
            Assert.Equal(Text, aes.DecryptFromBase64String(enc));
        }
    }

    [Fact]
    public void Des_RoundTrip()
    {
        using (var des = CDesCryptoEngine.Create(DesParams))
        {
            byte[] enc = null;
            string dec = null;
            Assert.True(des.EncryptToBytes(Text, ref enc));
            Assert.True(des.DecryptFromBytes(enc, ref dec));
            Assert.Equal(Text, dec);
        }
    }

    [Fact]
    public void Create_BadKey_ReturnsNull()
    {
        // Three ways to fail: a four-character Base64 key, far shorter than any AES key; a key
        // that is not Base64 at all, since '-' is outside its alphabet; and no parameters.
        Assert.Null(CAesCryptoEngine.Create(new CBaseCryptoEngine.CCryptParams("AQID", AesParams.IV)));
        Assert.Null(CDesCryptoEngine.Create(new CBaseCryptoEngine.CCryptParams("nie-base64", DesParams.IV)));
        Assert.Null(CRsaCryptoEngine.Create(null));
    }

    [Fact]
    public void Decrypt_WithOtherKeyOrBadInput_Fails()
    {
        // dec starts as a marker so the test can prove that a failed decryption leaves the ref
        // argument as it was.
        string enc = null, dec = "unchanged";
        using (var aes = CAesCryptoEngine.Create(AesParams))
            aes.EncryptToBase64String(Text, ref enc);
        // A second engine with a different key but the same IV, so only the key explains the
        // failure.
        using (var other = CAesCryptoEngine.Create(new CBaseCryptoEngine.CCryptParams(Convert.ToBase64String(new byte[32]), AesParams.IV)))
        {
            Assert.False(other.DecryptFromBase64String(enc, ref dec));
            Assert.Equal("unchanged", dec);
            // The one-argument overload reports bad input by returning an empty string rather than
            // by throwing.
            Assert.Equal("", other.DecryptFromBase64String("nie-base64"));
        }
    }

    [Fact]
    public void EmptyString_IsNotEncrypted()
    {
        using (var aes = CAesCryptoEngine.Create(AesParams))
        {
            string enc = "unchanged", dec = "unchanged";
            // An empty plaintext counts as a refusal: the call returns false and enc keeps its
            // marker.
            Assert.False(aes.EncryptToBase64String("", ref enc));
            Assert.Equal("unchanged", enc);
            Assert.False(aes.DecryptFromBase64String("", ref dec));
        }
    }

    [Fact]
    public void Rsa_SignAndVerify_TamperedSignatureRejected()
    {
        CRsaCryptoEngine.CRsaParams keys = null;
        Assert.True(CRsaCryptoEngine.CreateNewRsaParams(ref keys));
        var rsa = CRsaCryptoEngine.Create(keys);
        string signature = null;
        Assert.True(rsa.CreateSignature(Text, ref signature));
        Assert.True(rsa.VerifySignature(Text, signature));

        byte[] bytes = Convert.FromBase64String(signature);
        // Flipping the lowest bit of the first signature byte is the smallest possible change, and
        // it must still make verification fail.
        bytes[0] ^= 1;
        Assert.False(rsa.VerifySignature(Text, Convert.ToBase64String(bytes)));
    }

    [Fact]
    public void Sha512_HashAndCheck()
    {
        string hash = null;
        Assert.True(CSha512.CreateHash("abc", ref hash));
        // The expected value is Base64, not hex: 88 characters with "==" padding, which is the
        // length for a 64-byte digest.
        Assert.Equal("3a81oZNherrMQXNJriBBMRLm+k6JqX6iCp7u5ktV05ohkpkqJ0/BqDa6PCOj/uu9RU1EI2Q86A4qmslPpUyknw==", hash);
        Assert.True(CSha512.IsValidHash("abc", hash));
        Assert.False(CSha512.IsValidHash("abd", hash));
    }

    [Fact]
    public void DataProtection_CurrentUser_RoundTripKeepsKeyInTempFolder()
    {
        // Mono reads HOME once at start-up but XDG_CONFIG_HOME on each call: keep the user key out of the real ~/.config.
        string dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", dir);
        try
        {
            string enc = CWinCryptoEngine.EncryptToBase64String(Text, DataProtectionScope.CurrentUser);
            Assert.Equal(Text, CWinCryptoEngine.DecryptFromBaseString(enc, DataProtectionScope.CurrentUser));
            // "AAAA" is valid Base64 but not protected data, so decryption must fail and report it
            // as an empty string.
            Assert.Equal("", CWinCryptoEngine.DecryptFromBaseString("AAAA", DataProtectionScope.CurrentUser));
            // The files check runs only under Mono, detected by its Mono.Runtime type, since the
            // XDG_CONFIG_HOME key store comes from Mono.
            if (Type.GetType("Mono.Runtime") != null)
                Assert.NotEmpty(Directory.GetFiles(dir, "*", SearchOption.AllDirectories));
        }
        finally
        {
            if (Directory.Exists(dir)) Directory.Delete(dir, true);
        }
    }
}
