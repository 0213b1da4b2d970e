using System;
using System.IO;

namespace Valvolio.CodeGen
{
    /// <summary>
    /// Base of every statement: a statement can be executed, and written out as source text in
    /// one of the supported languages.
    /// </summary>
    public abstract class AbstractStatement
    {
        public enum ProtectionLevels { Public, Protected, Internal, Private }

        public enum Languages { VB, CSharp, Java, CPP }

        public abstract void execute();

        public abstract void generate(StreamWriter outputStream, int tabs, Languages language);
    }
}
