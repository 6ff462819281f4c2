// Stand-in for Crystal Reports: writes the stand-in's text listing as a plain PDF (A4, Courier 7 pt, one
// listing page per PDF page). Letters outside Windows-1252 are written without their accents, or as "?".
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;

namespace CrystalDecisions.CrystalReports.Engine
{
    /// <summary>
    /// Builds the PDF in memory, one object at a time, recording each object's byte offset for the
    /// cross-reference table at the end; page i, counted from 0, is object 4+2i and its content
    /// stream is 5+2i.
    /// </summary>
    internal static class Pdf
    {
        private static readonly Encoding Ansi = Encoding.GetEncoding(1252, EncoderFallback.ReplacementFallback, DecoderFallback.ReplacementFallback);

        internal static byte[] Write(List<List<string>> pages)
        {
            if (pages.Count == 0) pages.Add(new List<string>());
            var pdf = new MemoryStream();
            var offsets = new List<long>();
            void Put(string s) { byte[] b = Ansi.GetBytes(s); pdf.Write(b, 0, b.Length); }
            void Obj(string body) { offsets.Add(pdf.Position); Put(offsets.Count + " 0 obj\n" + body + "\nendobj\n"); }

            Put("%PDF-1.4\n");
            Obj("<</Type/Catalog/Pages 2 0 R>>");
            Obj("<</Type/Pages/Kids[" + string.Join(" ", pages.Select((p, i) => (4 + 2 * i) + " 0 R")) + "]/Count " + pages.Count + ">>");
            Obj("<</Type/Font/Subtype/Type1/BaseFont/Courier/Encoding/WinAnsiEncoding>>");
            foreach (List<string> page in pages)
            {
                string text = "BT /F1 7 Tf 9 TL 40 802 Td\n" + string.Concat(page.Select(l => "(" + Escape(l) + ") Tj T*\n")) + "ET";
                Obj("<</Type/Page/Parent 2 0 R/MediaBox[0 0 595 842]/Resources<</Font<</F1 3 0 R>>>>/Contents " + (offsets.Count + 2) + " 0 R>>");
                Obj("<</Length " + Ansi.GetByteCount(text) + ">>\nstream\n" + text + "\nendstream");
            }
            long xref = pdf.Position;
            Put("xref\n0 " + (offsets.Count + 1) + "\n0000000000 65535 f \n" + string.Concat(offsets.Select(o => o.ToString("D10") + " 00000 n \n")));
            Put("trailer\n<</Size " + (offsets.Count + 1) + "/Root 1 0 R>>\nstartxref\n" + xref + "\n%%EOF\n");
            return pdf.ToArray();
        }

        private static string Escape(string line)
        {
            var s = new StringBuilder();
            foreach (char c in line)
            {
                int polish = "ąćęłńśźżĄĆĘŁŃŚŹŻ".IndexOf(c);
                char a = polish >= 0 ? "acelnszzACELNSZZ"[polish] : c < ' ' ? ' ' : c;
                if (a == '\\' || a == '(' || a == ')') s.Append('\\');
                s.Append(a);
            }
            return s.ToString();
        }
    }
}
