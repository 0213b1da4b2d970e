// Host example for the compiled PHP scripts of d: the part the Peachpie console or web host plays, and no more. It makes the
// Context in the working folder, runs the script's main method and prints what the script echoes; a PDF that the
// script sends inline (Output "I") is written to a file.
//
//   taxbill-host [--sql FILE]... [SCRIPT[?QUERY] [ARG]...] [--out FILE]
//     --sql FILE  runs the SQL file on forms2print.db in the working folder first (the schema, sample data)
//     SCRIPT      program.php (the default), taxbill-sample.php or taxbill-sample-5.php; with ?QUERY it is a web
//                 request and QUERY fills $_GET (e.g. taxbill-sample.php?batchno=7), else a command-line run
//                 with the ARGs after the script in $argv (e.g. taxbill-sample.php 7)
//     --out FILE  where the inline PDF goes (default doc.pdf, FPDF's name for it)
using System;
using System.IO;
using Microsoft.Data.Sqlite;
using Pchp.Core;

static class Program
{
    static int Main(string[] args)
    {
        string script = null, outFile = "doc.pdf";
        var argv = new PhpArray();
        for (int i = 0; i < args.Length; i++)
        {
            if (args[i] == "--sql") ApplySql(args[++i]);
            else if (args[i] == "--out") outFile = args[++i];
            else if (script == null) argv.Add(script = args[i]);
            else argv.Add(args[i]);
        }
        if (script == null) argv.Add(script = "program.php");

        // The sample scripts name the server 192.168.1.90; a run from here goes to this machine unless TAXDB_HOST names another.
        if (Environment.GetEnvironmentVariable("TAXDB_HOST") == null) Environment.SetEnvironmentVariable("TAXDB_HOST", "127.0.0.1");
        // The compiled scripts, so that an include finds them by path.
        System.Reflection.Assembly.Load("d");
        var ctx = new Context { OutputStream = new MemoryStream() };
        var locals = new PhpArray();
        int q = script.IndexOf('?');
        if (q >= 0)
        {
            ctx.ServerApi = "cgi-fcgi";
            foreach (var pair in script.Substring(q + 1).Split('&', StringSplitOptions.RemoveEmptyEntries))
            {
                int eq = pair.IndexOf('=');
                string name = Uri.UnescapeDataString(eq < 0 ? pair : pair.Substring(0, eq));
                ctx.Get.SetItemValue(new IntStringKey(name), eq < 0 ? "" : Uri.UnescapeDataString(pair.Substring(eq + 1).Replace('+', ' ')));
            }
            script = script.Substring(0, q);
        }
        else
        {
            locals.SetItemValue(new IntStringKey("argv"), argv);
        }

        try
        {
            ctx.Include(null, script, locals, null, default, false, true);
        }
        catch (ScriptDiedException)
        {
        }
        ctx.Output.Flush();
        var sent = (MemoryStream)ctx.OutputStream;
        if (sent.Length > 0)
        {
            File.WriteAllBytes(outFile, sent.ToArray());
            Console.WriteLine();
            Console.WriteLine($"{outFile}: {sent.Length} bytes");
        }
        return 0;
    }

    static void ApplySql(string file)
    {
        using var connection = new SqliteConnection("Data Source=forms2print.db");
        connection.Open();
        using var command = connection.CreateCommand();
        command.CommandText = File.ReadAllText(file);
        command.ExecuteNonQuery();
    }
}
