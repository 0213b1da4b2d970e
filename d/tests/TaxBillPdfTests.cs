/*
 * Runs the tax-bill programs end to end and checks their PDFs by scanning the text shown on each
 * page. BillFolder gives each call its own temporary folder, holding the two cut images and a
 * forms2print.db SQLite file loaded from the schema, the sample forms, the sample bills and any
 * extra SQL the test passes. It also makes the Context each run uses. ProgramPhpTests drive
 * program_php against such a folder. TaxDatabase is a class fixture that rebuilds the MariaDB
 * taxdatabase with batches 7 to 10, and SampleScriptTests send web or command-line requests for
 * the two sample scripts against it. Text and Pages turn the output bytes into what the assertions
 * search.
 */
using System;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;
using MySqlConnector;
using Pchp.Core;
using Xunit;

namespace d.Tests
{
    /// <summary>A working folder as the host gives it: forms2print.db from the shipped schema and sample data, the cut images.</summary>
    static class BillFolder
    {
        /// <summary>
        /// Found once by walking up from the test binaries to the folder that holds TaxSuite.sln;
        /// every d/ path below is taken from there.
        /// </summary>
        public static readonly string Root = FindRoot(AppContext.BaseDirectory);

        /// <summary>
        /// If no parent folder holds the solution, the walk reaches the filesystem root, where
        /// GetDirectoryName returns null and Path.Combine throws.
        /// </summary>
        static string FindRoot(string dir) => File.Exists(Path.Combine(dir, "TaxSuite.sln")) ? dir : FindRoot(Path.GetDirectoryName(dir));

        public static string Create(params string[] sql)
        {
            // The "N" format gives 32 hex digits with no dashes, so each call gets its own folder
            // and tests never share a database.
            string dir = Path.Combine(Path.GetTempPath(), "taxbills-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            foreach (var image in new[] { "cut.jpg", "cutup.jpg" }) File.Copy(Path.Combine(Root, "d", image), Path.Combine(dir, image));
            // The schema comes first so the tables exist, and the test's SQL comes last so its
            // DELETE and UPDATE act on the loaded sample rows. The pieces are joined with no
            // separator, so each must end its last statement with a semicolon.
            Sqlite(dir, File.ReadAllText(Path.Combine(Root, "d/forms2print.sql")) + File.ReadAllText(Path.Combine(Root, "d/host/sample-forms.sql"))
                + File.ReadAllText(Path.Combine(Root, "d/host/sample-bills.sql")) + string.Concat(sql));
            return dir;
        }

        public static string Sqlite(string dir, string sql)
        {
            // With pooling off, disposing the connection really closes the database file instead
            // of keeping it in a pool.
            using var connection = new SqliteConnection("Data Source=" + Path.Combine(dir, "forms2print.db") + ";Pooling=False");
            connection.Open();
            using var command = new SqliteCommand(sql, connection);
            // Gives the first column of the first row as a string, or null when there is no row,
            // as after DDL and inserts.
            return command.ExecuteScalar()?.ToString();
        }

        /// <summary>
        /// Echo and binary output go to memory, so they can be read back. Relative file names, such
        /// as the database and the numbered PDF, open in the test folder.
        /// </summary>
        public static Context NewContext(string dir) =>
            new Context { WorkingDirectory = dir, Output = new StringWriter(), OutputStream = new MemoryStream() };

        /// <summary>The text the page content shows (the stand-in writes its content streams uncompressed), one string a line.</summary>
        public static string Text(byte[] pdf) =>
            string.Join("\n", Regex.Matches(Encoding.Latin1.GetString(pdf), @"\(((?:\\.|[^\\)])*)\) Tj").Select(m => Regex.Replace(m.Groups[1].Value, @"\\(.)", "$1")));

        /// <summary>
        /// The newline after "/Page" leaves out the "/Type /Pages" tree node, so only real pages
        /// are counted.
        /// </summary>
        public static int Pages(byte[] pdf) => Regex.Matches(Encoding.Latin1.GetString(pdf), @"/Type /Page\n").Count;
    }

    public class ProgramPhpTests
    {
        static string Run(string dir)
        {
            // Empty locals, no $this and no class context, as for a top-level script.
            d.program_php.BuildTaxBill(BillFolder.NewContext(dir), new PhpArray(), null, default);
            // Returns the folder, so a test can write Run(BillFolder.Create()) and keep working in
            // it.
            return dir;
        }

        [Fact]
        public void PrintsEveryBillIntoTheNextBatchFile()
        {
            string dir = Run(BillFolder.Create());

            // The config batch counter reads "1" after the first run, and the PDF is named after
            // it.
            Assert.Equal("1", BillFolder.Sqlite(dir, "select myvalue from config where mykey='batch'"));
            byte[] pdf = File.ReadAllBytes(Path.Combine(dir, "1.pdf"));
            string text = BillFolder.Text(pdf);
            // Coupon bill: two stubs, its back page and three coupons; plan bill: stubs with the plan notes, back page;
            // coupon-only bill: one page of coupons.
            Assert.Equal(5, BillFolder.Pages(pdf));
            foreach (var bill in new[] { "JANE Q TAXPAYER", "97-01-00101-00-1", "1,237.50", "1,212.75", "1,361.25", "Payment Coupon # 3",
                "JOHN PLANHOLDER", "97-02-00202-00-2", "First Payment of $300.00 Due By: 08/31/2024", "School Tax Payment Plan Option",
                "ACME COUPON CO", "97-03-00303-00-3", "School Tax Payment Coupon 6", "Payment Due By: 01/31/2025" })
                Assert.Contains(bill, text);
            Assert.Contains("School", File.ReadAllText(Path.Combine(dir, "test.txt")));

            // A second run in the same folder takes the next batch number, so it writes 2.pdf next
            // to 1.pdf.
            Run(dir);
            Assert.True(File.Exists(Path.Combine(dir, "2.pdf")));
        }

        [Fact]
        public void CouponOnlyPageLeavesOutCouponsWithoutDates()
        {
            // Only coupon-only bills stay, and coupon dates 4 to 6 are blanked, so only coupons
            // that still have a date print.
            string dir = Run(BillFolder.Create("DELETE FROM taxbillstoprint WHERE coupononly <> 'Y'; UPDATE taxrates SET c4by = '', c5by = '', c6by = '';"));

            string text = BillFolder.Text(File.ReadAllBytes(Path.Combine(dir, "1.pdf")));
            Assert.Contains("School Tax Payment Coupon 2", text);
            Assert.Contains("School Tax Payment Coupon 3", text);
            Assert.DoesNotContain("School Tax Payment Coupon 4", text);
            Assert.DoesNotContain("School Tax Payment Coupon 6", text);
        }

        [Fact]
        public void InterimBatchPrintsTheInterimBackText()
        {
            // Coupon-only bills are removed and every remaining bill gets the interim BOX1A text.
            string dir = Run(BillFolder.Create("DELETE FROM taxbillstoprint WHERE coupononly = 'Y'; UPDATE taxbillstoprint SET BOX1A = 'INTERIM SCHOOL TAX';"));

            string text = BillFolder.Text(File.ReadAllBytes(Path.Combine(dir, "1.pdf")));
            Assert.Contains("Interim bill: taxes for the part of the year since the change.", text);
            Assert.DoesNotContain("Partial payments:", text);
            Assert.Contains("Swapping Interim Text", File.ReadAllText(Path.Combine(dir, "test.txt")));
        }
    }

    /// <summary>taxdatabase on the MariaDB of this machine (127.0.0.1, root without a password, as CI sets it up).</summary>
    public sealed class TaxDatabase
    {
        // District 42's form text beside district 97's.
        public readonly string Dir = BillFolder.Create(
            "INSERT INTO formbox (FormID, mcode, taxtype, boxid, line, font, fonttype, fontsize, align, `text`) VALUES ('TaxFormA', '42', 'S', '2', 1, 'ArialNarrowBold', '', 9, 'C', 'NORTHFIELD SCHOOL DISTRICT');",
            "INSERT INTO formbox (FormID, mcode, taxtype, boxid, line, font, fonttype, fontsize, align, `text`) VALUES ('TaxFormA', '42', 'S', 'dates', 1, 'ArialNarrow', '', 8, 'L', 'Discount until Sep 15');");

        /// <summary>
        /// Field initializers run before this body, so Dir already exists when the MariaDB database
        /// is dropped and rebuilt. As a class fixture this runs once for all tests of
        /// SampleScriptTests.
        /// </summary>
        public TaxDatabase()
        {
            Environment.SetEnvironmentVariable("TAXDB_HOST", Environment.GetEnvironmentVariable("TAXDB_HOST") ?? "127.0.0.1");
            // No database is named, because the script below drops and recreates taxdatabase.
            using var connection = new MySqlConnection($"Server={Environment.GetEnvironmentVariable("TAXDB_HOST")};User ID=root;Pooling=False");
            connection.Open();
            // Coupon-only bills go to batch 8 and the rest to batch 7. The temporary table is
            // updated again after its first insert, so batch 10's copy starts from batch 9's
            // values and then takes back district 97's parcel and the tax type S.
            string sql = "DROP DATABASE IF EXISTS taxdatabase;" + File.ReadAllText(Path.Combine(BillFolder.Root, "d/taxdatabase.sql"))
                + File.ReadAllText(Path.Combine(BillFolder.Root, "d/host/sample-bills.sql"))
                + "UPDATE taxbillstoprint SET batch = IF(coupononly = 'Y', '8', '7');"
                // Batch 9: a bill of district 42 without a tax type (H1 gives it).
                + "CREATE TEMPORARY TABLE district42 AS SELECT * FROM taxbillstoprint WHERE NAME = 'JANE Q TAXPAYER';"
                + "UPDATE district42 SET batch = '9', parcel = '42-01-00101-00-1', taxtype = NULL;"
                + "INSERT INTO taxbillstoprint SELECT * FROM district42;"
                // Batch 10: JANE's bill in four payments.
                + "UPDATE district42 SET batch = '10', parcel = '97-01-00101-00-1', taxtype = 'S', payments = 4;"
                + "INSERT INTO taxbillstoprint SELECT * FROM district42;";
            new MySqlCommand(sql, connection).ExecuteNonQuery();
        }
    }

    public class SampleScriptTests : IClassFixture<TaxDatabase>
    {
        readonly TaxDatabase db;

        public SampleScriptTests(TaxDatabase db) => this.db = db;

        /// <summary>A web request for the script (or a command-line run with the batch as its argument); what it sends
        /// inline and what it echoes.</summary>
        (byte[] Pdf, string Echo) Request(string script, string batchno, bool commandLine = false)
        {
            // Every request shares the fixture's folder and so its forms2print.db with district
            // 42's form text.
            var ctx = BillFolder.NewContext(db.Dir);
            var locals = new PhpArray();
            // On the command line $argv holds the script name and then the batch, and ServerApi
            // stays "cli".
            if (commandLine) locals.SetItemValue(new IntStringKey("argv"), new PhpArray { script, batchno });
            else
            {
                // "cgi-fcgi" makes php_sapi_name() report a web request. batchno goes into $_GET
                // only when it is not null, so null tests a missing parameter and "" tests an
                // empty one.
                ctx.ServerApi = "cgi-fcgi";
                if (batchno != null) ctx.Get.SetItemValue("batchno", batchno);
            }
            // die or exit ends the script with ScriptDiedException, which counts as a normal end
            // so that the output can still be read. Any other exception, such as a MySqlException,
            // reaches the test.
            try
            {
                if (script == "taxbill-sample-5.php") d.TaxBillGenerator.BuildTaxBill(ctx, locals, null, default);
                else CompiledScripts.TaxBillSampleScript.RenderSampleBill(ctx, locals, null, default);
            }
            catch (ScriptDiedException)
            {
            }
            // The bytes sent inline and the echoed text, separately.
            return (((MemoryStream)ctx.OutputStream).ToArray(), ctx.Output.ToString());
        }

        [Theory]
        [InlineData("taxbill-sample-5.php")]
        [InlineData("taxbill-sample.php")]
        public void PrintsTheBillsOfTheRequestedBatch(string script)
        {
            // Batch 7 holds only the bills that are not coupon-only.
            var (pdf, _) = Request(script, "7");

            string text = BillFolder.Text(pdf);
            Assert.Equal(4, BillFolder.Pages(pdf));
            foreach (var bill in new[] { "JANE Q TAXPAYER", "97-01-00101-00-1", "1,237.50", "Payment Coupon # 3",
                "JOHN PLANHOLDER", "Check here for payment plan option", "School Tax Payment Plan Option" })
                Assert.Contains(bill, text);
            // The coupon-only bill is in batch 8 and must not appear.
            Assert.DoesNotContain("ACME COUPON CO", text);
            Assert.Contains("Discount until Aug 31", text);
            // A command-line run of the same batch must give exactly the same page text.
            Assert.Equal(text, BillFolder.Text(Request(script, "7", commandLine: true).Pdf));

            // The form text is that of the batch's district and tax type: batch 9 holds a bill of district 42.
            text = BillFolder.Text(Request(script, "9").Pdf);
            Assert.Contains("42-01-00101-00-1", text);
            Assert.Contains("NORTHFIELD SCHOOL DISTRICT", text);
            Assert.Contains("Discount until Sep 15", text);
            Assert.DoesNotContain("Discount until Aug 31", text);

            // The batch is escaped into the procedure call: a quote in it is part of the batch, which has no bills.
            Assert.DoesNotContain("JANE Q TAXPAYER", BillFolder.Text(Request(script, "7'").Pdf));
        }

        [Theory]
        [InlineData("taxbill-sample-5.php")]
        [InlineData("taxbill-sample.php")]
        public void TheAccountComesFromTheSettings(string script)
        {
            // A separate account with rights on taxdatabase only, so a successful run shows the
            // scripts took their login from TAXDB_USER and TAXDB_PASSWORD.
            using (var connection = new MySqlConnection($"Server={Environment.GetEnvironmentVariable("TAXDB_HOST")};User ID=root;Pooling=False"))
            {
                connection.Open();
                new MySqlCommand("CREATE OR REPLACE USER 'taxbills'@'%' IDENTIFIED BY 'bills-pw'; GRANT ALL ON taxdatabase.* TO 'taxbills'@'%';", connection).ExecuteNonQuery();
            }
            try
            {
                Environment.SetEnvironmentVariable("TAXDB_USER", "taxbills");
                Environment.SetEnvironmentVariable("TAXDB_PASSWORD", "bills-pw");
                Assert.Contains("JANE Q TAXPAYER", BillFolder.Text(Request(script, "7").Pdf));
                Environment.SetEnvironmentVariable("TAXDB_PASSWORD", "not-the-password");
                // A wrong password gives a MySqlException from the request, since only
                // ScriptDiedException is caught there.
                Assert.ThrowsAny<MySqlException>(() => Request(script, "7"));
            }
            finally
            {
                // Clearing both variables returns later requests to the default account.
                Environment.SetEnvironmentVariable("TAXDB_USER", null);
                Environment.SetEnvironmentVariable("TAXDB_PASSWORD", null);
            }
        }

        [Fact]
        public void FourPaymentCouponsLeaveTheirFreeSlotToThePayInFullInstruction()
        {
            // Batch 10 is the same bill with payments set to 4.
            string text = BillFolder.Text(Request("taxbill-sample-5.php", "10").Pdf);
            Assert.Contains("Payment Coupon # 4", text);
            Assert.Contains("Pay in Full Using the \"Tax Collector Copy\" above", text);
        }

        [Theory]
        [InlineData("taxbill-sample-5.php", null)]
        [InlineData("taxbill-sample.php", null)]
        [InlineData("taxbill-sample-5.php", "")]
        [InlineData("taxbill-sample.php", "")]
        public void MissingOrEmptyBatchnoGivesTheUsageMessage(string script, string batchno)
        {
            var (pdf, echo) = Request(script, batchno);

            // The usage path sends no PDF bytes and echoes only the message.
            Assert.Empty(pdf);
            Assert.Equal("Please specify filename as a HTTP GET parameter \"batchno\", e.g., \"/sample.php?batchno=1234\"", echo);
        }
    }
}
