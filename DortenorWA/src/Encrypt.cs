/*
 * Turns text into Base64 Triple DES ciphertext and back. Each call derives the key from the MD5
 * digest of the shared static Passphrase, so a value decrypts only while Passphrase is unchanged.
 * Both methods set the same key, mode and padding, and clear the providers in finally blocks.
 */
using System;
using System.Security.Cryptography;
using System.Text;

public class Encrypt {
    public static string Passphrase = "PASSPHRASE_PLACEHOLDER";

    public Encrypt() {
    }

    public static string EncryptString(string Message) {
        byte[] Results;
        System.Text.UTF8Encoding UTF8 = new System.Text.UTF8Encoding();

        MD5CryptoServiceProvider HashProvider = new MD5CryptoServiceProvider();
        // MD5 yields 16 bytes, which Triple DES takes as a two-part key.
        byte[] TDESKey = HashProvider.ComputeHash(UTF8.GetBytes(Passphrase));
        TripleDESCryptoServiceProvider TDESAlgorithm = new TripleDESCryptoServiceProvider();
        TDESAlgorithm.Key = TDESKey;

        // ECB uses no IV, so the key alone is enough for DecryptString to reverse the result.
        TDESAlgorithm.Mode = CipherMode.ECB;
        TDESAlgorithm.Padding = PaddingMode.PKCS7;
        byte[] DataToEncrypt = UTF8.GetBytes(Message);

        try {
            ICryptoTransform Encryptor = TDESAlgorithm.CreateEncryptor();
            Results = Encryptor.TransformFinalBlock(DataToEncrypt, 0, DataToEncrypt.Length);
        } finally {
            TDESAlgorithm.Clear();
            HashProvider.Clear();
        }
        return Convert.ToBase64String(Results);
    }

    public static string DecryptString(string Message) {
        byte[] Results;
        System.Text.UTF8Encoding UTF8 = new System.Text.UTF8Encoding();

        MD5CryptoServiceProvider HashProvider = new MD5CryptoServiceProvider();
        byte[] TDESKey = HashProvider.ComputeHash(UTF8.GetBytes(Passphrase));

        TripleDESCryptoServiceProvider TDESAlgorithm = new TripleDESCryptoServiceProvider();
        TDESAlgorithm.Key = TDESKey;
        TDESAlgorithm.Mode = CipherMode.ECB;
        TDESAlgorithm.Padding = PaddingMode.PKCS7;
        // This decode sits outside the try, so text that is not valid Base64 throws to the caller.
        byte[] DataToDecrypt = Convert.FromBase64String(Message);

        try {
            ICryptoTransform Decryptor = TDESAlgorithm.CreateDecryptor();
            Results = Decryptor.TransformFinalBlock(DataToDecrypt, 0, DataToDecrypt.Length);
        } catch (Exception ex) {
            // If decryption fails, the decoded bytes themselves are returned as UTF-8 text instead
            // of an exception.
            Results = DataToDecrypt;
        } finally {
            TDESAlgorithm.Clear();
            HashProvider.Clear();
        }
        return UTF8.GetString(Results);
    }
}
