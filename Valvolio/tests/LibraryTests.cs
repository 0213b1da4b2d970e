/*
 * Tests general helpers and UI-bound parts of the library: URL and CSV splitting, sound playback,
 * code generation in three languages, SQL name quoting, image recolouring and form controls. The
 * form test pumps the message loop itself with Application.DoEvents. The sound test reads the call
 * log that TestSupport.StubLog returns.
 */
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using Valvolio;
using Valvolio.CodeGen;
using Valvolio.Forms;
using Valvolio.Imaging;
using Valvolio.Sql;
using Xunit;

public class LibraryTests
{
    [Fact]
    public void UrlAndCsvHelpersSplitAndJoin()
    {
        string protocol = "", domain = "", path = "", page = "", query = "";
        // The protocol keeps its colon, the path loses its outer slashes and the query keeps its
        // '?', so AssembleURL can rebuild the same string from the parts.
        Funcs.SplitURL("http://tax.example/boro/bills/list.php?year=2024", ref protocol, ref domain, ref path, ref page, ref query);
        Assert.Equal(new[] { "http:", "tax.example", "boro/bills", "list.php", "?year=2024" }, new[] { protocol, domain, path, page, query });
        Assert.Equal("http://tax.example/boro/bills/list.php?year=2024", Funcs.AssembleURL(protocol, domain, path, page, query));
        // The second field shows that a space after a closing quote is dropped and that a comma
        // inside quotes is kept. The third shows that doubled quotes inside a quoted field become
        // one quote.
        Assert.Equal(new[] { "1001", "Smith, J", "say \"hi\"", "12.50" }, Funcs.SplitCsv("1001,\"Smith, J\" ,\"say \"\"hi\"\"\",12.50"));
        Assert.Equal("42", Funcs.Strip("42 \t\r\n"));
    }

    [Fact]
    public void PlaySoundHandsTheFileToTheSoundStandIn()
    {
        string[] log = TestSupport.StubLog(() => Funcs.PlaySound("/tmp/chime.wav"), lines => lines.Length > 0);
        Assert.Equal(new[] { "PlaySound /tmp/chime.wav flags=0x00020000" }, log);
    }

    /// <summary>
    /// Depth 1 puts one tab before the class and two before its methods. Line ends are normalized
    /// to \n so the expected strings hold on any platform.
    /// </summary>
    static string Generate(AbstractStatement.Languages language)
    {
        ClassConstruct bill = new ClassConstruct(AbstractStatement.ProtectionLevels.Public, "TaxBill");
        bill.Statements.Add(new MethodConstruct(AbstractStatement.ProtectionLevels.Public, "decimal", "Total"));
        bill.Statements.Add(new MethodConstruct(AbstractStatement.ProtectionLevels.Internal, "Print"));
        MemoryStream text = new MemoryStream();
        StreamWriter writer = new StreamWriter(text);
        bill.generate(writer, 1, language);
        writer.Flush();
        return Encoding.UTF8.GetString(text.ToArray()).Replace("\r\n", "\n");
    }

    /// <summary>
    /// VB writes a method that has a return type as a Function with As, and a void method as a Sub,
    /// and it turns Internal into Friend. Java gets no keyword for Internal at all.
    /// </summary>
    [Theory]
    [InlineData(AbstractStatement.Languages.VB, "\tPublic Class TaxBill\n\t\tPublic Function Total() As decimal\n\t\tEnd Function\n\t\tFriend Sub Print()\n\t\tEnd Sub\n\tEnd Class\n")]
    [InlineData(AbstractStatement.Languages.CSharp, "\tpublic class TaxBill {\n\t\tpublic decimal Total() {\n\t\t}\n\t\tinternal void Print() {\n\t\t}\n\t}\n")]
    [InlineData(AbstractStatement.Languages.Java, "\tpublic class TaxBill {\n\t\tpublic decimal Total() {\n\t\t}\n\t\tvoid Print() {\n\t\t}\n\t}\n")]
    public void ClassAndMethodsAreWrittenInEachLanguage(AbstractStatement.Languages language, string expected)
    {
        Assert.Equal(expected, Generate(language));
    }

    [Fact]
    public void MethodArgumentsAreWrittenInTheHeader()
    {
        MethodConstruct print = new MethodConstruct(AbstractStatement.ProtectionLevels.Public, "Print", new[] { "copies As Integer", "duplex As Boolean" });
        MemoryStream text = new MemoryStream();
        StreamWriter writer = new StreamWriter(text);
        print.generate(writer, 0, AbstractStatement.Languages.VB);
        writer.Flush();
        // The argument strings are written exactly as given and joined with a comma and a space.
        Assert.StartsWith("Public Sub Print(copies As Integer, duplex As Boolean)", Encoding.UTF8.GetString(text.ToArray()));
    }

    [Fact]
    public void CppIsNotGenerated()
    {
        Assert.Throws<System.NotImplementedException>(() => Generate(AbstractStatement.Languages.CPP));
    }

    [Fact]
    public void SqlBuilderQuotesNames()
    {
        // Each name goes in brackets and any ']' inside a name is doubled, so a space or a bracket
        // in the name cannot end it early.
        Assert.Equal("select [ParcelNo], [a]]b] from [Parcel Data];", new SqlBuilder("Parcel Data").AddColumns("ParcelNo", "a]b"));
    }

    [Fact]
    public void ColorMorphRecoloursAZoneLyingInsideItsBand()
    {
        Color red = Color.FromArgb(200, 30, 30);
        // The red image has two 10-pixel-high bands, at y 40 and y 70. That gives one pixel to
        // check in each of the three zones, plus y 60, which lies outside every zone.
        Bitmap flag = new Bitmap(40, 100, PixelFormat.Format32bppPArgb);
        using (Graphics g = Graphics.FromImage(flag))
        {
            g.Clear(red);
            g.FillRectangle(new SolidBrush(Color.FromArgb(255, 0, 0)), 0, 40, 40, 10);
            g.FillRectangle(new SolidBrush(Color.FromArgb(140, 120, 120)), 0, 70, 40, 10);
        }
        ColorMorphImageZone zone = new ColorMorphImageZone(0, 10, 40, 20, red, Color.FromArgb(30, 30, 200), 15);
        Assert.Equal(Color.FromArgb(85, 63, 191), zone.MorphColor(ColorMorphImageZone.HSBtoRGB(10, 0.5f, 0.5f)));
        // A colour between the table's whole percents is recoloured too.
        Color offGrid = zone.MorphColor(Color.FromArgb(201, 31, 29));
        Assert.True(offGrid.B > offGrid.R, offGrid.ToString());
        ColorMorphImage morph = new ColorMorphImage(0);
        morph.Zones.Add(zone);
        // Saturation raised past 100 stays at 100; a silver zone takes the desired hue.
        morph.Zones.Add(new ColorMorphImageZone(0, 40, 40, 10, Color.FromArgb(150, 100, 100), Color.FromArgb(0, 0, 255), 15));
        morph.Zones.Add(new ColorMorphImageZone(0, 70, 40, 10, Color.White, Color.FromArgb(0, 0, 255), 15) { IsSilver = true });
        morph.SourceImage = flag;
        Bitmap result = (Bitmap)morph.GetResultImage();
        Assert.Equal(Color.FromArgb(30, 30, 198), result.GetPixel(5, 20));
        Assert.Equal(red, result.GetPixel(5, 60));
        Assert.Equal(Color.FromArgb(0, 0, 255), result.GetPixel(5, 45));
        Color silver = result.GetPixel(5, 75);
        Assert.True(silver.B > silver.R, silver.ToString());
        Assert.True(morph.ticks > 0);

        // The worker threads are background threads, so a morph never disposed does not keep the process alive.
        ColorMorphImage threaded = new ColorMorphImage(1);
        threaded.Zones.Add(zone);
        threaded.SourceImage = flag;
        threaded.GetResultImage();
        // The threads are read by reflection because no public member exposes them. IsBackground
        // is read before Dispose and asserted only afterwards, so the threads are released even
        // when the assertion fails.
        Thread[] workers = (Thread[])typeof(ColorMorphImage).GetField("threads", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(threaded);
        bool background = workers[0].IsBackground;
        threaded.Dispose();
        Assert.True(background);
    }

    [Fact]
    public void FormControlsPadStripAndHoldTheirState()
    {
        PForm form = new PForm { DampenButtons = true };
        // Parcel pads to five characters with leading zeros when it loses focus and is stripped
        // back when it regains focus. Owner is there to take the focus away.
        PTextBox parcel = new PTextBox { MaxLength = 5, FillCharacter = "0", TextAlign = HorizontalAlignment.Right };
        PTextBox owner = new PTextBox { MaxLength = 4, FillCharacter = ".", Top = 30 };
        PCheckBox paid = new PCheckBox { ReadOnly = true, Top = 60 };
        Button ok = new Button { Top = 90, Tag = 42 };
        form.Controls.AddRange(new Control[] { parcel, owner, paid, ok });
        bool okAtLoad = true;
        form.Load += (s, e) => okAtLoad = ok.Enabled;
        form.Show();
        Application.DoEvents();
        try
        {
            parcel.Focus();
            parcel.Text = "42";
            owner.Focus();
            Assert.Equal("00042", parcel.Text);
            parcel.Focus();
            Assert.Equal("42", parcel.Text);
            // A read-only box still accepts Checked when it is set from code, while AutoCheck
            // being off stops a click from toggling it.
            paid.Checked = true;
            Assert.True(paid.Checked);
            Assert.False(paid.AutoCheck);
            // DampenButtons leaves the button disabled at load and enables it later. The loop
            // waits up to 40 × 25 ms, about one second, for that, pumping messages on each pass.
            for (int i = 0; i < 40 && !ok.Enabled; i++) { Thread.Sleep(25); Application.DoEvents(); }
            Assert.False(okAtLoad);
            Assert.True(ok.Enabled);
            // Dampening must leave the button's Tag as the test set it.
            Assert.Equal(42, ok.Tag);
        }
        finally { form.Close(); }
    }
}
