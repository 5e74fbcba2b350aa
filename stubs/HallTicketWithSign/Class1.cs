// Stand-in for the outside HallTicketWithSign assembly (not obtainable): signs a hall-ticket PDF with
// the certificate of a .pfx beside the program (the build makes a test one with openssl), using
// iTextSharp's signature support and BouncyCastle. Only the member that part 002 calls.
using System;
using System.IO;
using System.Linq;
using iTextSharp.text.pdf;
using Org.BouncyCastle.Pkcs;

namespace HallTicketWithSign
{
    public class Class1
    {
        // Copies pdfPath to tempPath/Copy.pdf (the caller deletes it), signs the copy into
        // tempPath/RegNo_signed.pdf and returns that path. templatePdf is not used by this stand-in.
        public string GenerateSignedRegNo(string RegNo, string pdfPath, string templatePdf, string pfxName, string tempPath)
        {
            var store = new Pkcs12StoreBuilder().Build();
            using (var fs = File.OpenRead(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, pfxName)))
                store.Load(fs, new char[0]);
            var alias = store.Aliases.Cast<string>().First(store.IsKeyEntry);
            var chain = store.GetCertificateChain(alias).Select(c => c.Certificate).ToArray();

            var copy = Path.Combine(tempPath, "Copy.pdf");
            File.Copy(pdfPath, copy, true);
            var signedPath = Path.Combine(tempPath, RegNo + "_signed.pdf");
            var reader = new PdfReader(copy);
            using (var os = new FileStream(signedPath, FileMode.Create))
            {
                var stamper = PdfStamper.CreateSignature(reader, os, '\0');
                var sap = stamper.SignatureAppearance;
                sap.SetCrypto(store.GetKey(alias).Key, chain, null, PdfSignatureAppearance.WincerSigned);
                sap.Reason = "Hall ticket " + RegNo;
                sap.Acro6Layers = true;
                sap.SetVisibleSignature(new iTextSharp.text.Rectangle(400, 40, 560, 100), 1, null);
                stamper.Close();
            }
            reader.Close();
            return signedPath;
        }
    }
}
