using System.IO;

namespace Valvolio.CodeGen
{
    /// <summary>
    /// Something that can write itself out as source text.
    /// </summary>
    public interface IGeneratable
    {
        void generate(StreamWriter outputStream, int tabs, AbstractStatement.Languages language);
    }
}
