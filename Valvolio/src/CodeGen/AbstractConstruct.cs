using System;
using System.Collections.Generic;
using System.IO;

namespace Valvolio.CodeGen
{
    /// <summary>
    /// A statement that holds nested statements, such as a class or a method body. The subclasses
    /// write their own header and closing line around the nested content.
    /// </summary>
    public abstract class AbstractConstruct : AbstractStatement
    {
        protected AbstractConstruct()
        {
            Statements = new List<AbstractStatement>();
        }

        /// <summary>
        /// Nested statements, executed and generated in list order.
        /// </summary>
        public List<AbstractStatement> Statements { get; private set; }

        public override void execute()
        {
            foreach (AbstractStatement statement in Statements)
                statement.execute();
        }

        /// <summary>
        /// Writes each nested statement at depth 'tabs'; the caller has already added the level
        /// for the body.
        /// </summary>
        public override void generate(StreamWriter outputStream, int tabs, Languages language)
        {
            foreach (AbstractStatement statement in Statements)
                statement.generate(outputStream, tabs, language);
        }

        protected void generateTabs(StreamWriter outputStream, int tabs)
        {
            for (int i = 0; i < tabs; i++)
                outputStream.Write("\t");
        }

        /// <summary>
        /// Writes the keyword and a trailing space on the current line. Java and C++ have no
        /// keyword for assembly-wide access, so Internal writes nothing there.
        /// </summary>
        protected void generateProtectionLevel(StreamWriter outputStream, ProtectionLevels protectionLevel, Languages language)
        {
            string keyword;
            switch (protectionLevel)
            {
                case ProtectionLevels.Public:
                    keyword = "public";
                    break;
                case ProtectionLevels.Protected:
                    keyword = "protected";
                    break;
                case ProtectionLevels.Private:
                    keyword = "private";
                    break;
                default:
                    keyword = language == Languages.VB ? "friend" : language == Languages.CSharp ? "internal" : "";
                    break;
            }
            if (keyword.Equals(""))
                return;
            if (language == Languages.VB)
                keyword = char.ToUpper(keyword[0]) + keyword.Substring(1);
            outputStream.Write(keyword + " ");
        }
    }
}
