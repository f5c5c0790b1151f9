/*
 * Builds and signs an XML document's original string. An XSLT stylesheet turns the XML text into a
 * string, and Sellar signs that string's UTF-8 bytes with an RSA key decoded from an encrypted key
 * file, returning the signature in Base64. The certificate helpers read a certificate file as
 * Base64 text and get a serial either from that Base64 text or from a password-protected
 * certificate file; both routes go through FormatoSerieCert. Win32 declares crypt32 functions for
 * creating native certificates.
 */
using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Security;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Xml;
using System.Xml.Xsl;
using System.Xml.XPath;

namespace SelloDigital
{
    public class clsSelloDigital
    {
        public clsSelloDigital()
        {
        }


        #region Cadena Original
        public string GenerarCadenaOriginal(string archivoXml, string archivoXslt)
        {
            var xslTrans = new XslTransform();
            var doc = new XmlDocument();
            // A null resolver keeps LoadXml from fetching any external DTD or entity that the XML
            // text refers to.
            doc.XmlResolver = null;
            //cargar el XML a la secuencia
            doc.LoadXml(archivoXml);
            //convertir el documento xml a un objeto que se pueda mandar
            //como parámetro en el método Transform
            XPathNavigator docNavigator = doc.CreateNavigator();
            //Cargar el XSL
            xslTrans.Load(archivoXslt);
            //usar el XSL para convertir el XML en una Cadena Original
            var streamWriter = new StringWriter();
            // No argument list is passed, so all stylesheet output goes into the StringWriter, and
            // its whole text is returned.
            xslTrans.Transform(docNavigator, null, streamWriter);
            return streamWriter.ToString();
        }

        public string ObtenerCertificado(string arc)
        {
            var byteCert = File.ReadAllBytes(arc);
            // The returned Base64 text is the form that ObtenerSerieCertCad decodes.
            var cert64 = Convert.ToBase64String(byteCert);
            return cert64;
        }


        public string ObtenerSerieCertCad(string cert)
        {
            var byteCert = Convert.FromBase64String(cert);
            var ocert = new X509Certificate2(byteCert);
            return FormatoSerieCert(ocert.SerialNumber);
        }

        public string ObtenerSerieCert(string arc, string pass)
        {
            var ocert = new X509Certificate2(arc, pass);
            return FormatoSerieCert(ocert.SerialNumber);
        }

        private string FormatoSerieCert(string serie)
        {
            var result = "";
            // Keeps only the characters at odd indices 1, 3, 5 and so on. A serial of "3031" gives
            // "11", and an empty or one-character serial gives "".
            for (var i = 1; i < serie.Length; i = i + 2)
            {
                result += serie.Substring(i, 1);
            }
            return result;
        }
        #endregion

        #region "MetodosExistentes"
        public string Sellar(string skey, string lPassword, string CadOriginal)
        {
            var sello = "";
            var sMsgError = "";
            try
            {
                // sMsgError is updated before each step, so the catch block reports the message of
                // the last step reached instead of the original exception.
                sMsgError = "Error al abrir el archivo Key";
                var input = File.ReadAllBytes(skey);
                var securePassword = new SecureString();
                securePassword.Clear();
                sMsgError = "Error en caracteres de la contraseña";
                foreach (var c in lPassword.ToCharArray())
                    securePassword.AppendChar(c);
                {
                    var rsaCryptoServiceProvider = opensslkey.DecodeEncryptedPrivateKeyInfo(input, securePassword);
                    // A null key from the decoder is taken to mean a wrong password. The exception
                    // thrown here goes through the catch block and is rethrown with this same
                    // message.
                    if (rsaCryptoServiceProvider == null)
                    {
                        sMsgError = "Error al validar la contraseña del archivo KEY";
                        throw new Exception(sMsgError);
                    }
                    var cryptoServiceProvider = new MD5CryptoServiceProvider();
                    sMsgError = "El archivo KEY no pudo ser validado ";
                    {
                        // Signs the UTF-8 bytes using MD5 as the hash. If signing fails, the
                        // reported message is the one set just above, because the next message is
                        // set only after signing succeeds.
                        var signature = rsaCryptoServiceProvider.SignData(Encoding.UTF8.GetBytes(CadOriginal), cryptoServiceProvider);
                        sMsgError = "No se puede generar el sello con la cadena enviada";
                        sello = Convert.ToBase64String(signature);
                    }
                }
            }
            catch (Exception)
            {
                throw new Exception(sMsgError);
            }
            return sello;
        }
        #endregion
    }

    internal class Win32
    {
        [DllImport("crypt32.dll", SetLastError = true)]
        public static extern IntPtr CertCreateSelfSignCertificate(IntPtr hProv, ref CERT_NAME_BLOB pSubjectIssuerBlob, uint dwFlagsm, ref CRYPT_KEY_PROV_INFO pKeyProvInfo, IntPtr pSignatureAlgorithm, IntPtr pStartTime, IntPtr pEndTime, IntPtr other);

        [DllImport("crypt32.dll", SetLastError = true)]
        public static extern bool CertStrToName(uint dwCertEncodingType, string pszX500, uint dwStrType, IntPtr pvReserved, [In, Out] byte[] pbEncoded, ref uint pcbEncoded, IntPtr other);

        [DllImport("crypt32.dll", SetLastError = true)]
        public static extern bool CertFreeCertificateContext(IntPtr hCertStore);
    }
}
