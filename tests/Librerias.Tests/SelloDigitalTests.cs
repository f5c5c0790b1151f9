/*
 * Creates an openssl certificate, PFX and password-protected key once, in a temporary folder, and
 * checks clsSelloDigital and clsCertificado against them. Generar runs from the static initializer
 * of carpeta, and each test reaches the files through Ruta, so openssl must be on the path. If any
 * openssl call fails, type initialization throws and every test in the class fails.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using SelloDigital;
using Xunit;

namespace Librerias.Tests
{
    public class SelloDigitalTests
    {
        private const string Clave = "clave123";
        private static readonly string carpeta = Generar();

        /// <summary>A certificate with serial 3330303031, its .pfx and its PKCS#8 .key (PBES2, 3DES), made with openssl.</summary>
        private static string Generar()
        {
            var carpeta = Path.Combine(Path.GetTempPath(), "sello-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(carpeta);
            Openssl(carpeta, "req -x509 -newkey rsa:2048 -nodes -keyout llave.pem -out cert.pem -days 30 -subj /CN=Prueba -set_serial 0x3330303031");
            Openssl(carpeta, "x509 -in cert.pem -outform DER -out cert.cer");
            Openssl(carpeta, "pkcs8 -topk8 -v2 des3 -in llave.pem -outform DER -out llave.key -passout pass:" + Clave);
            Openssl(carpeta, "pkcs12 -export -in cert.pem -inkey llave.pem -out cert.pfx -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1 -passout pass:" + Clave);
            return carpeta;
        }

        private static void Openssl(string carpeta, string argumentos)
        {
            var inicio = new ProcessStartInfo("openssl", argumentos) { WorkingDirectory = carpeta, UseShellExecute = false, RedirectStandardError = true };
            using (var p = Process.Start(inicio))
            {
                // Standard error is read to the end before WaitForExit so openssl cannot block on
                // a full redirected pipe.
                p.StandardError.ReadToEnd();
                p.WaitForExit();
                Assert.Equal(0, p.ExitCode);
            }
        }

        private static string Ruta(string archivo)
        {
            return Path.Combine(carpeta, archivo);
        }

        [Fact]
        public void GenerarCadenaOriginal_aplica_el_xslt()
        {
            // The stylesheet matches the root Comprobante and writes ||, version, |, total and ||,
            // so version 3.2 and total 100.00 give ||3.2|100.00||.
            File.WriteAllText(Ruta("cadena.xslt"),
                "<xsl:stylesheet version='1.0' xmlns:xsl='http://www.w3.org/1999/XSL/Transform'><xsl:output method='text'/>" +
                "<xsl:template match='/Comprobante'>||<xsl:value-of select='@version'/>|<xsl:value-of select='@total'/>||</xsl:template></xsl:stylesheet>");
            var cadena = new clsSelloDigital().GenerarCadenaOriginal("<Comprobante version='3.2' total='100.00'/>", Ruta("cadena.xslt"));
            Assert.Equal("||3.2|100.00||", cadena);
        }

        [Fact]
        public void Certificado_da_su_serie_y_vigencia()
        {
            var sello = new clsSelloDigital();
            var base64 = sello.ObtenerCertificado(Ruta("cert.cer"));
            Assert.Equal(Convert.ToBase64String(File.ReadAllBytes(Ruta("cert.cer"))), base64);
            // The serial 30001 must come out the same from the Base64 string, from the PFX opened
            // with Clave and, below, from clsCertificado.
            Assert.Equal("30001", sello.ObtenerSerieCertCad(base64));
            Assert.Equal("30001", sello.ObtenerSerieCert(Ruta("cert.pfx"), Clave));

            var certificado = new clsCertificado(base64);
            var real = new X509Certificate2(Ruta("cert.cer"));
            Assert.Equal("30001", certificado.ObtenerSerieCert());
            // Both sides go through DateTime's current-culture format, so ValidFrom and ValidTo
            // must return parseable text that matches the certificate's local NotBefore and
            // NotAfter to the second.
            Assert.Equal(real.NotBefore.ToString(), DateTime.Parse(certificado.ValidFrom()).ToString());
            Assert.Equal(real.NotAfter.ToString(), DateTime.Parse(certificado.ValidTo()).ToString());
        }

        [Fact]
        public void Sellar_firma_con_la_llave_y_la_contrasena()
        {
            // The ñ makes the text encoding matter: verification below hashes the UTF-8 bytes, so
            // Sellar must sign UTF-8 too.
            const string cadena = "||3.2|100.00|ñ||";
            var sello = new clsSelloDigital().Sellar(Ruta("llave.key"), Clave, cadena);
            var publica = (RSACryptoServiceProvider)new X509Certificate2(Ruta("cert.cer")).PublicKey.Key;
            // VerifyData checks a PKCS#1 RSA signature over an MD5 hash, so the Base64 seal must
            // be made that way with the key.
            Assert.True(publica.VerifyData(Encoding.UTF8.GetBytes(cadena), new MD5CryptoServiceProvider(), Convert.FromBase64String(sello)));

            // Assert.Throws requires the exact type Exception, not a subclass, and the message is
            // compared word for word.
            var error = Assert.Throws<Exception>(() => new clsSelloDigital().Sellar(Ruta("llave.key"), "otra", cadena));
            Assert.Equal("Error al validar la contraseña del archivo KEY", error.Message);
        }
    }
}
