/*
 * Generates source text for class and method declarations in VB, C# or Java. Each generate call
 * writes indentation and a protection-level keyword through the inherited helpers, then a header
 * line, then the base construct's output one tab deeper, then a matching closing line. Requesting
 * CPP throws NotImplementedException after the indentation and protection level have already been
 * written to the stream.
 */
using System;
using System.IO;

namespace Valvolio.CodeGen
{
    /// <summary>
    /// A class declaration that stores only its name and protection level; whatever appears inside
    /// the class comes from the base construct's output.
    /// </summary>
    public class ClassConstruct : AbstractConstruct, IGeneratable
    {
        internal string Name { get; set; }
        internal AbstractStatement.ProtectionLevels ProtectionLevel { get; set; }

        public ClassConstruct(AbstractStatement.ProtectionLevels protectionLevel, String Name)
        {
            this.ProtectionLevel = protectionLevel;
            this.Name = Name;
        }

        /// <summary>
        /// Always throws, so a class construct can be generated but never executed.
        /// </summary>
        public override void execute()
        {
            throw new Exception("ClassConstruct is not executable");
        }

        public override void generate(StreamWriter outputStream, int tabs, AbstractStatement.Languages language)
        {
            generateTabs(outputStream, tabs);
            generateProtectionLevel(outputStream, this.ProtectionLevel, language);

            // VB opens with "Class Foo" and no brace, while C# and Java put the opening brace on
            // the header line, as in "class Foo {".
            switch (language)
            {
                case AbstractStatement.Languages.VB:
                    outputStream.WriteLine("Class " + this.Name);
                    break;
                case AbstractStatement.Languages.CSharp:
                case AbstractStatement.Languages.Java:
                    outputStream.WriteLine("class " + this.Name + " {");
                    break;
                case AbstractStatement.Languages.CPP:
                    throw new NotImplementedException();
            }

            // The contents are written one indent level deeper than the header, between the
            // opening and closing lines.
            base.generate(outputStream, tabs + 1, language);

            // The closing line uses the header's indentation: "End Class" for VB and "}" for the
            // brace languages.
            generateTabs(outputStream, tabs);
            switch (language)
            {
                case AbstractStatement.Languages.VB:
                    outputStream.WriteLine("End Class");
                    break;
                case AbstractStatement.Languages.CSharp:
                case AbstractStatement.Languages.CPP:
                case AbstractStatement.Languages.Java:
                    outputStream.WriteLine("}");
                    break;
            }
        }
    }

    /// <summary>
    /// A method declaration whose Arguments and ReturnType stay null unless the chosen constructor
    /// sets them.
    /// </summary>
    public class MethodConstruct : AbstractConstruct, IGeneratable
    {
        internal string[] Arguments { get; set; }
        internal string Name { get; set; }
        internal AbstractStatement.ProtectionLevels ProtectionLevel { get; set; }
        internal string ReturnType { get; set; }

        /// <summary>
        /// Leaves ReturnType and Arguments null, which produces a parameterless Sub in VB or a void
        /// method in C# and Java.
        /// </summary>
        public MethodConstruct(AbstractStatement.ProtectionLevels protectionLevel, String name)
        {
            this.ProtectionLevel = protectionLevel;
            this.Name = name;
        }

        /// <summary>
        /// The middle string is the return type; this overload and the (name, arguments) overload
        /// are told apart only by the type of the last parameter.
        /// </summary>
        public MethodConstruct(AbstractStatement.ProtectionLevels protectionLevel, String returnType, String name)
        {
            this.ProtectionLevel = protectionLevel;
            this.ReturnType = returnType;
            this.Name = name;
        }

        public MethodConstruct(AbstractStatement.ProtectionLevels protectionLevel, String name, String[] arguments)
        {
            this.ProtectionLevel = protectionLevel;
            this.Name = name;
            this.Arguments = arguments;
        }

        public MethodConstruct(AbstractStatement.ProtectionLevels protectionLevel, String returnType, String name, String[] arguments)
        {
            this.ProtectionLevel = protectionLevel;
            this.ReturnType = returnType;
            this.Name = name;
            this.Arguments = arguments;
        }

        public override void generate(StreamWriter outputStream, int tabs, AbstractStatement.Languages language)
        {
            // Arguments are joined verbatim with ", ", so ["int a", "int b"] becomes "int a, int
            // b"; they are not rewritten for the target language. A null array gives empty
            // parentheses.
            string arguments = this.Arguments == null ? "" : String.Join(", ", this.Arguments);
            generateTabs(outputStream, tabs);
            generateProtectionLevel(outputStream, this.ProtectionLevel, language);

            switch (language)
            {
                case AbstractStatement.Languages.VB:
                    // A null or empty return type writes a Sub; otherwise a Function with an As
                    // clause, e.g. "Function Add(int a, int b) As int".
                    if(this.ReturnType == null || this.ReturnType.Equals(""))
                        outputStream.WriteLine("Sub " + this.Name + "(" + arguments + ")");
                    else
                        outputStream.WriteLine("Function " + this.Name + "(" + arguments + ") As " + this.ReturnType);
                    break;
                case AbstractStatement.Languages.CSharp:
                case AbstractStatement.Languages.Java:
                    // With return type "int" and name "Add" this writes "int Add(int a, int b) {";
                    // without a return type the method is declared "void".
                    if (this.ReturnType == null || this.ReturnType.Equals(""))
                        outputStream.WriteLine("void " + this.Name + "(" + arguments + ") {");
                    else
                        outputStream.WriteLine(this.ReturnType + " " + this.Name + "(" + arguments + ") {");
                    break;
                case AbstractStatement.Languages.CPP:
                    throw new NotImplementedException();
            }

            base.generate(outputStream, tabs + 1, language);

            generateTabs(outputStream, tabs);
            switch (language)
            {
                case AbstractStatement.Languages.VB:
                    // Repeats the header's return-type test so that "End Sub" or "End Function"
                    // matches the keyword written in the header.
                    if(this.ReturnType == null || this.ReturnType.Equals(""))
                        outputStream.WriteLine("End Sub");
                    else
                        outputStream.WriteLine("End Function");
                    break;
                case AbstractStatement.Languages.CSharp:
                case AbstractStatement.Languages.CPP:
                case AbstractStatement.Languages.Java:
                    outputStream.WriteLine("}");
                    break;
            }
        }
    }
}
