/*
 * Wraps an X509 certificate decoded from a Base64 string and reports its serial and its validity
 * dates as strings. The string constructor or AsignarCertificado loads the certificate into
 * objCert, and every reader method works from that field. Two structs laid out for native interop
 * are declared alongside.
 */
using System;
using System.Runtime.InteropServices;
using System.Security.Cryptography.X509Certificates;

namespace SelloDigital
{
	public class clsCertificado
	{
		/// <summary>
		/// Stays null after the parameterless constructor until AsignarCertificado runs, so the
		/// reader methods would throw NullReferenceException before then.
		/// </summary>
		public X509Certificate2 objCert;
		public clsCertificado()
		{
		}

		public clsCertificado(String cert)
		{
			Byte[] decodedBytes = Convert.FromBase64String(cert);
			objCert = new X509Certificate2(decodedBytes);
		}

		public void AsignarCertificado(String cert)
		{
			// Calling again replaces any certificate loaded earlier.
			Byte[] decodedBytes = Convert.FromBase64String(cert);
			objCert = new X509Certificate2(decodedBytes);
		}

		public string ObtenerSerieCert()
		{
			return FormatoSerieCert(objCert.SerialNumber);
		}
		public string ValidFrom()
		{
			return objCert.GetEffectiveDateString();
		}
		public string ValidTo()
		{
			return objCert.GetExpirationDateString();
		}

		/// <summary>
		/// Keeps every second character, starting at index 1: for SerialNumber hex "3330303031" the
		/// result is "30001". An odd-length string drops its last character. An empty string gives
		/// "".
		/// </summary>
		private string FormatoSerieCert(string serie)
		{
			String fs = "";
			for (int i = 1; i < serie.Length; i += 2)
			{
				fs = fs + serie.Substring(i, 1);
			}
			return fs;
		}

	}

	internal struct CERT_NAME_BLOB
	{
		public int cbData;
		public IntPtr pbData;
	}

	internal struct CRYPT_KEY_PROV_INFO
	{
		/// <summary>
		/// LPWStr marshals these strings as pointers to null-terminated UTF-16 text.
		/// </summary>
		[MarshalAs(UnmanagedType.LPWStr)]
		public string pwszContainerName;
		[MarshalAs(UnmanagedType.LPWStr)]
		public string pwszProvName;
		public uint dwProvType;
		public uint dwFlags;
		public uint cProvParam;
		public IntPtr rgProvParam;
		public uint dwKeySpec;
	}

}
