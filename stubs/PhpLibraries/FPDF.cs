// Stand-in for FPDF (fpdf/fpdf.php) and its PDF_Dash add-on (fpdf/dash.php), outside PHP code that is not in
// the repository. It writes a real PDF with the members the tax-bill scripts call, in FPDF's own way: portrait
// Letter pages in mm (what the scripts ask for), fonts from the font definition scripts (included by their path through the Context), their
// width tables for GetStringWidth and Cell alignment, Cell (no borders: the scripts pass 0)/Rect/Line/Image (JPEG at
// the size given), colours, dashes, Output "I" and "F".
// Missing art: the TrueType programs the font scripts name (*.z) are not in the repository, so those fonts are
// drawn with a standard PDF font (Helvetica, or Courier for fixed-pitch ones, bold when the name says Bold)
// that keeps the script's widths; the barcode fonts (3of9, IMb) therefore show letters, not bars. The core font
// metrics FPDF ships (helvetica.php, helveticab.php) are the standard Helvetica widths below. Content streams are
// left uncompressed. Output "I" writes to the Context's OutputStream (the response), "F" to a file in its
// working folder.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;
using Pchp.Core;

// fpdf.php only declares this class: requiring it (dash.php does) declares FPDF.
[Script("fpdf/fpdf.php", 0)]
public class FPDF
{
    // Helvetica and Helvetica-Bold widths of cp1252 codes 32..255 (codes 0..31 are 278).
    const string HelveticaWidths = "278,278,355,556,556,889,667,191,333,333,389,584,278,333,278,278,556,556,556,556,556,556,556,556,556,556,278,278,584,584,584,556,1015,667,667,722,722,667,611,778,722,278,500,667,556,833,722,778,667,778,722,667,611,722,667,944,667,667,611,278,278,278,469,556,333,556,556,500,556,556,278,556,556,222,222,500,222,833,556,556,556,556,333,500,278,556,500,722,500,500,500,334,260,334,584,350,556,350,222,556,333,1000,556,556,333,1000,667,333,1000,350,611,350,350,222,222,333,333,350,556,1000,333,1000,500,333,944,350,500,667,278,333,556,556,556,556,260,556,333,737,370,556,584,333,737,333,400,584,333,333,333,556,537,278,333,333,365,556,834,834,834,611,667,667,667,667,667,667,1000,722,667,667,667,667,278,278,278,278,722,722,778,778,778,778,778,584,778,722,722,722,722,667,667,611,556,556,556,556,556,556,889,500,556,556,556,556,278,278,278,278,556,556,556,556,556,556,556,584,611,556,556,556,556,500,556,500";
    const string HelveticaBoldWidths = "278,333,474,556,556,889,722,238,333,333,389,584,278,333,278,278,556,556,556,556,556,556,556,556,556,556,333,333,584,584,584,611,975,722,722,722,722,667,611,778,722,278,556,722,611,833,722,778,667,778,722,667,611,722,667,944,667,667,611,333,278,333,584,556,333,556,611,556,611,556,333,611,611,278,278,556,278,889,611,611,611,611,389,556,333,611,556,778,556,556,500,389,280,389,584,350,556,350,278,556,500,1000,556,556,333,1000,667,333,1000,350,611,350,350,278,278,500,500,350,556,1000,333,1000,556,333,944,350,500,667,278,333,556,556,556,556,280,556,333,737,370,556,584,333,737,333,400,584,333,333,333,611,556,278,333,333,365,556,834,834,834,611,722,722,722,722,722,722,1000,722,667,667,667,667,278,278,278,278,722,722,778,778,778,778,778,584,778,722,722,722,722,667,667,611,556,556,556,556,556,556,889,556,556,556,556,556,278,278,278,278,611,611,611,611,611,611,611,584,611,611,611,611,611,556,611,556";

    class Font { public int I; public string BaseFont; public int[] Cw; public bool Core; public int Up, Ut; }
    class Img { public int I, W, H; public string Cs; public byte[] Data; }

    protected readonly Context ctx;
    protected readonly double k;
    readonly double w, h, lMargin, tMargin, rMargin, cMargin;
    double x, y, lineWidth, fontSizePt, fontSize, pageBreakTrigger;
    bool autoPageBreak = true, colorFlag, underline;
    string fontFamily = "", fontStyle = "", fillColor = "0 g", textColor = "0 g";
    Font currentFont;
    readonly Dictionary<string, Font> fonts = new Dictionary<string, Font>();
    readonly Dictionary<string, Img> images = new Dictionary<string, Img>();
    readonly List<StringBuilder> pages = new List<StringBuilder>();
    byte[] buffer;

    public FPDF(Context ctx, PhpValue orientation, PhpValue unit, PhpValue size)
    {
        this.ctx = ctx;
        // FPDF itself also takes landscape "L", the units pt, cm and in, and other sizes such as
        // A4 or a width and height pair, while this stub throws on anything but P, mm and Letter.
        if (orientation.ToString(ctx) != "P" || unit.ToString(ctx) != "mm" || size.ToString(ctx) != "Letter")
            throw new NotSupportedException("FPDF stand-in: only P, mm, Letter are taken here");
        k = 72 / 25.4;
        w = 612 / k; h = 792 / k;
        lMargin = tMargin = rMargin = 28.35 / k;
        cMargin = lMargin / 10;
        lineWidth = .567 / k;
        SetAutoPageBreak(true, 2 * lMargin);
    }

    static Exception Error(string msg) => new InvalidOperationException("FPDF error: " + msg);

    static string F(double v) => v.ToString("0.00", CultureInfo.InvariantCulture);

    protected void Out(string s)
    {
        if (pages.Count == 0) throw Error("No page has been added yet");
        pages[pages.Count - 1].Append(s).Append('\n');
    }

    public void SetAutoPageBreak(bool auto, double margin = 0)
    {
        autoPageBreak = auto;
        pageBreakTrigger = h - margin;
    }

    /// <summary>
    /// FPDF's AddPage takes orientation, size and rotation and calls the overridable Header and
    /// Footer methods, while this stub takes no arguments and calls neither, so such overrides
    /// never run.
    /// </summary>
    public void AddPage()
    {
        string family = fontFamily, style = fontStyle + (underline ? "U" : "");
        double lw = lineWidth;
        string fc = fillColor, tc = textColor;
        bool cf = colorFlag;
        pages.Add(new StringBuilder());
        x = lMargin; y = tMargin; fontFamily = "";
        Out("2 J");
        Out(F(lw * k) + " w");
        if (family != "") SetFont(family, style, fontSizePt);
        if (fc != "0 g") Out(fc);
        textColor = tc; colorFlag = cf;
    }

    public void SetXY(double x, double y)
    {
        this.x = x >= 0 ? x : w + x;
        this.y = y >= 0 ? y : h + y;
    }

    public void SetLineWidth(double width)
    {
        lineWidth = width;
        if (pages.Count > 0) Out(F(width * k) + " w");
    }

    // A gray level when only r is given (or all three are 0), otherwise RGB, as FPDF writes them.
    static string Color(double r, double g, double b) =>
        (r == 0 && g == 0 && b == 0) || g < 0
            ? string.Format(CultureInfo.InvariantCulture, "{0:0.000} g", r / 255)
            : string.Format(CultureInfo.InvariantCulture, "{0:0.000} {1:0.000} {2:0.000} rg", r / 255, g / 255, b / 255);

    public void SetFillColor(double r, double g = -1, double b = -1)
    {
        fillColor = Color(r, g, b);
        colorFlag = fillColor != textColor;
        if (pages.Count > 0) Out(fillColor);
    }

    public void SetTextColor(double r, double g = -1, double b = -1)
    {
        textColor = Color(r, g, b);
        colorFlag = fillColor != textColor;
    }

    /// <summary>
    /// FPDF builds the file name from family and style when none is given and turns style "IB" into
    /// "BI". This stub needs the file and keeps "IB", so SetFont, which turns it into "BI", then
    /// does not find that font.
    /// </summary>
    public void AddFont(string family, string style, string file)
    {
        family = family.ToLowerInvariant();
        style = style.ToUpperInvariant();
        if (fonts.ContainsKey(family + style)) return;
        // FPDF's _loadfont: the definition script runs in a fresh variable table, which is then read back.
        var info = new PhpArray();
        ctx.Include("fpdf", "font/" + file, info, this, default, false, true);
        if (info["name"].IsNull) throw Error("Could not include font definition file");
        var desc = info["desc"].ArrayOrNull();
        string name = info["name"].ToString(ctx);
        bool fixedPitch = desc != null && (desc["Flags"].ToLong() & 1) != 0;
        var cw = new int[256];
        var widths = info["cw"].ArrayOrNull();
        for (int c = 0; c < 256; c++) cw[c] = (int)widths[((char)c).ToString()].ToLong();
        fonts[family + style] = new Font
        {
            I = fonts.Count + 1, Cw = cw, Up = (int)info["up"].ToLong(), Ut = (int)info["ut"].ToLong(),
            BaseFont = (fixedPitch ? "Courier" : "Helvetica") + (name.Contains("Bold") ? "-Bold" : "")
        };
    }

    public void SetFont(string family, string style = "", double size = 0)
    {
        family = string.IsNullOrEmpty(family) ? fontFamily : family.ToLowerInvariant();
        style = (style ?? "").ToUpperInvariant();
        underline = style.Contains('U');
        style = style.Replace("U", "");
        if (style == "IB") style = "BI";
        if (size == 0) size = fontSizePt;
        if (fontFamily == family && fontStyle == style && fontSizePt == size) return;
        string key = (family == "arial" ? "helvetica" : family) + style;
        if (!fonts.ContainsKey(key))
        {
            // Core fonts: Helvetica (Arial) and Courier, in the four styles.
            string core = key.StartsWith("helvetica") ? "Helvetica" : key.StartsWith("courier") ? "Courier" : null;
            if (core == null || key.Length - core.Length > 2) throw Error("Undefined font: " + family + " " + style);
            bool bold = style.Contains('B'), italic = style.Contains('I');
            var cw = new int[256];
            string[] table = (bold ? HelveticaBoldWidths : HelveticaWidths).Split(',');
            for (int c = 0; c < 256; c++) cw[c] = core == "Courier" ? 600 : c < 32 ? 278 : int.Parse(table[c - 32]);
            string suffix = bold || italic ? "-" + (bold ? "Bold" : "") + (italic ? "Oblique" : "") : "";
            fonts[key] = new Font { I = fonts.Count + 1, Cw = cw, Core = true, BaseFont = core + suffix, Up = -100, Ut = 50 };
        }
        fontFamily = family; fontStyle = style;
        fontSizePt = size; fontSize = size / k;
        currentFont = fonts[key];
        if (pages.Count > 0) Out($"BT /F{currentFont.I} {F(fontSizePt)} Tf ET");
    }

    // PHP strings are bytes: characters below 256 are those bytes; others are taken through cp1252.
    static byte Byte(char c) => c < 256 ? (byte)c : Cp1252.GetBytes(c.ToString())[0];

    static readonly Encoding Cp1252 = CodePagesEncodingProvider.Instance.GetEncoding(1252);

    public double GetStringWidth(string s)
    {
        double width = 0;
        foreach (char c in s) width += currentFont.Cw[Byte(c)];
        return width * fontSize / 1000;
    }

    /// <summary>
    /// FPDF's Cell also takes fill and link arguments and asks the overridable AcceptPageBreak
    /// before a break, while this stub has none of them, so a cell is never filled.
    /// </summary>
    public void Cell(double w, double h = 0, string txt = "", string border = "0", long ln = 0, string align = "")
    {
        if (border != "0") throw new NotSupportedException("FPDF stand-in: Cell borders are not drawn");
        if (autoPageBreak && y + h > pageBreakTrigger)
        {
            double x0 = x;
            AddPage();
            x = x0;
        }
        if (w == 0) w = this.w - rMargin - x;
        var s = new StringBuilder();
        if (!string.IsNullOrEmpty(txt))
        {
            if (currentFont == null) throw Error("No font has been set");
            double dx = align == "R" ? w - cMargin - GetStringWidth(txt) : align == "C" ? (w - GetStringWidth(txt)) / 2 : cMargin;
            if (colorFlag) s.Append("q ").Append(textColor).Append(' ');
            s.Append($"BT {F((x + dx) * k)} {F((this.h - (y + .5 * h + .3 * fontSize)) * k)} Td ({Escape(txt)}) Tj ET");
            if (underline)
            {
                double uy = y + .5 * h + .3 * fontSize - currentFont.Up / 1000.0 * fontSize;
                s.Append($" {F((x + dx) * k)} {F((this.h - uy) * k)} {F(GetStringWidth(txt) * k)} {F(-currentFont.Ut / 1000.0 * fontSizePt)} re f");
            }
            if (colorFlag) s.Append(" Q");
        }
        if (s.Length > 0) Out(s.ToString());
        if (ln > 0)
        {
            y += h;
            if (ln == 1) x = lMargin;
        }
        else x += w;
    }

    static string Escape(string s) => s.Replace("\\", "\\\\").Replace("(", "\\(").Replace(")", "\\)").Replace("\r", "\\r");

    public void Rect(double x, double y, double w, double h, string style = "")
    {
        // FPDF draws "FD" or "DF" both filled and outlined, while here every style but "F" only
        // strokes the outline.
        string op = style == "F" ? "f" : "S";
        Out($"{F(x * k)} {F((this.h - y) * k)} {F(w * k)} {F(-h * k)} re {op}");
    }

    public void Line(double x1, double y1, double x2, double y2) =>
        Out($"{F(x1 * k)} {F((h - y1) * k)} m {F(x2 * k)} {F((h - y2) * k)} l S");

    // JPEG only, the one kind the scripts place, always at a given width and height.
    public void Image(string file, double x, double y, double w, double h)
    {
        if (!images.TryGetValue(file, out Img info))
        {
            string ext = Path.GetExtension(file).ToLowerInvariant();
            if (ext != ".jpg" && ext != ".jpeg") throw Error("Unsupported image type: " + ext);
            string path = Path.Combine(WorkingDirectory, file);
            if (!File.Exists(path)) throw Error("Can't open image file: " + file);
            info = ParseJpeg(File.ReadAllBytes(path), file);
            info.I = images.Count + 1;
            images[file] = info;
        }
        Out($"q {F(w * k)} 0 0 {F(h * k)} {F(x * k)} {F((this.h - (y + h)) * k)} cm /I{info.I} Do Q");
    }

    static Img ParseJpeg(byte[] data, string file)
    {
        // Reads the frame header (SOF0..SOF15 other than DHT/JPG/DAC) for size and components.
        for (int p = 2; p + 9 < data.Length && data[p] == 0xFF;)
        {
            int marker = data[p + 1], len = data[p + 2] << 8 | data[p + 3];
            if (marker >= 0xC0 && marker <= 0xCF && marker != 0xC4 && marker != 0xC8 && marker != 0xCC)
            {
                // FPDF labels a four-component (CMYK) JPEG DeviceCMYK, while this stub declares
                // every JPEG that is not three-component as DeviceGray.
                int comps = data[p + 9];
                return new Img
                {
                    H = data[p + 5] << 8 | data[p + 6], W = data[p + 7] << 8 | data[p + 8], Data = data,
                    Cs = comps == 3 ? "DeviceRGB" : "DeviceGray"
                };
            }
            p += 2 + len;
        }
        throw Error("Not a JPEG file: " + file);
    }

    protected string WorkingDirectory => ctx.WorkingDirectory;

    /// <summary>
    /// FPDF's "I" also sends Content-Type and Content-Disposition headers, and FPDF accepts "D" and
    /// "S" as well, while this stub writes only the bytes and throws for those.
    /// </summary>
    public void Output(string dest, string name)
    {
        buffer ??= Build();
        switch (dest)
        {
            case "I":
                ctx.OutputStream.Write(buffer, 0, buffer.Length);
                break;
            case "F":
                File.WriteAllBytes(Path.Combine(WorkingDirectory, name), buffer);
                break;
            default:
                throw Error("Incorrect output destination: " + dest);
        }
    }

    // FPDF's _enddoc: pages tree as object 1, resources as object 2, then pages, fonts, images, info, catalog.
    byte[] Build()
    {
        if (pages.Count == 0) AddPage();
        var latin = Encoding.Latin1;
        var ms = new MemoryStream();
        var offsets = new SortedDictionary<int, long>();
        int n = 2;
        void Put(string s) { var b = latin.GetBytes(s + "\n"); ms.Write(b, 0, b.Length); }
        void PutBytes(byte[] b) { ms.Write(b, 0, b.Length); }
        int NewObj(int num = 0) { if (num == 0) num = ++n; offsets[num] = ms.Length; Put(num + " 0 obj"); return num; }
        Put("%PDF-1.3");
        var kids = new StringBuilder();
        foreach (var page in pages)
        {
            int pn = NewObj();
            kids.Append(pn).Append(" 0 R ");
            Put($"<</Type /Page\n/Parent 1 0 R\n/Resources 2 0 R\n/Contents {pn + 1} 0 R>>\nendobj");
            NewObj();
            byte[] content = PdfBytes(page.ToString());
            Put($"<</Length {content.Length}>>\nstream");
            PutBytes(content);
            Put("\nendstream\nendobj");
        }
        NewObj(1);
        Put($"<</Type /Pages\n/Kids [{kids}]\n/Count {pages.Count}\n/MediaBox [0 0 {F(w * k)} {F(h * k)}]\n>>\nendobj");
        var fontObjs = new StringBuilder();
        foreach (var font in fonts.Values)
        {
            int fn = NewObj();
            fontObjs.Append($"/F{font.I} {fn} 0 R ");
            string widths = font.Core ? "" : $"/FirstChar 32 /LastChar 255 /Widths [{string.Join(" ", new ArraySegment<int>(font.Cw, 32, 224))}] ";
            Put($"<</Type /Font /BaseFont /{font.BaseFont} /Subtype /Type1 {widths}/Encoding /WinAnsiEncoding>>\nendobj");
        }
        var imageObjs = new StringBuilder();
        foreach (var img in images.Values)
        {
            imageObjs.Append($"/I{img.I} {NewObj()} 0 R ");
            Put($"<</Type /XObject /Subtype /Image /Width {img.W} /Height {img.H} /ColorSpace /{img.Cs} /BitsPerComponent 8 /Filter /DCTDecode /Length {img.Data.Length}>>\nstream");
            PutBytes(img.Data);
            Put("\nendstream\nendobj");
        }
        NewObj(2);
        Put($"<</ProcSet [/PDF /Text /ImageB /ImageC /ImageI]\n/Font <<{fontObjs}>>\n/XObject <<{imageObjs}>>\n>>\nendobj");
        int info = NewObj();
        // FPDF's info dictionary also carries a CreationDate and any title, author or subject that
        // was set.
        Put("<</Producer (FPDF stand-in)>>\nendobj");
        int catalog = NewObj();
        Put("<</Type /Catalog /Pages 1 0 R>>\nendobj");
        long xref = ms.Length;
        Put("xref\n0 " + (n + 1) + "\n0000000000 65535 f ");
        foreach (var off in offsets.Values) Put(off.ToString("D10") + " 00000 n ");
        Put($"trailer\n<</Size {n + 1} /Root {catalog} 0 R /Info {info} 0 R>>\nstartxref\n{xref}\n%%EOF");
        return ms.ToArray();
    }

    static byte[] PdfBytes(string s)
    {
        var b = new byte[s.Length];
        for (int i = 0; i < s.Length; i++) b[i] = Byte(s[i]);
        return b;
    }
}

// Stand-in for fpdf/dash.php: FPDF with dashed lines.
public class PDF_Dash : FPDF
{
    public PDF_Dash(Context ctx, PhpValue orientation, PhpValue unit, PhpValue size) : base(ctx, orientation, unit, size) { }

    /// <summary>
    /// In dash.php both arguments default to null and only a null black clears the dash, while here
    /// any negative black clears it.
    /// </summary>
    public void SetDash(double black = -1, double white = -1)
    {
        string s = black >= 0 ? string.Format(CultureInfo.InvariantCulture, "[{0:0.000} {1:0.000}] 0 d", black * k, white * k) : "[] 0 d";
        Out(s);
    }
}
