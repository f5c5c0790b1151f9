using System;
using System.Net;
using System.Security;
using System.Security.Cryptography;
using Org.BouncyCastle.Asn1.Pkcs;
using Org.BouncyCastle.Crypto.Parameters;
using Org.BouncyCastle.Pkcs;
using Org.BouncyCastle.Security;

namespace SelloDigital
{
    public class opensslkey
    {
        /// <summary>
        /// Abre una llave privada PKCS#8 cifrada (DER, como los archivos .key del SAT) con su contraseña.
        /// Regresa null cuando la contraseña no abre la llave o el archivo no es una llave RSA.
        /// </summary>
        public static RSACryptoServiceProvider DecodeEncryptedPrivateKeyInfo(byte[] encpkcs8, SecureString secpswd)
        {
            try
            {
                var password = new NetworkCredential(String.Empty, secpswd).Password.ToCharArray();
                var info = EncryptedPrivateKeyInfo.GetInstance(encpkcs8);
                var llave = PrivateKeyFactory.DecryptKey(password, info) as RsaPrivateCrtKeyParameters;
                if (llave == null)
                    return null;
                var rsa = new RSACryptoServiceProvider();
                rsa.ImportParameters(DotNetUtilities.ToRSAParameters(llave));
                return rsa;
            }
            catch (Exception)
            {
                return null;
            }
        }
    }
}
