#pragma warning disable 1591

namespace e
{
    /// <summary>
    /// The file contains definition of required symbols of <b>fpdf/dash.php</b>.
    /// </summary>
    [global::Pchp.Core.Script(@"fpdf/dash.php", 637853678679728897)]
    abstract public class dash_php
    {
        /// <summary>
        /// Runs the include of fpdf/dash.php: it records the include in ctx, pulls in fpdf/fpdf.php
        /// with the caller's locals, this and static scope, declares PDF_Dash and returns 1.
        /// </summary>
        public static long IncludeDash(global::Pchp.Core.Context @ctx, global::Pchp.Core.PhpArray @locals, object @this, global::System.RuntimeTypeHandle @static)
        {
            
            #region Script Definitions
            
            ctx.OnInclude<dash_php>();
            ctx.Include(@"fpdf", @"fpdf.php", @locals, @this, @static, false, true);
            // FPDF has to be declared here, after the fpdf.php include and before PDF_Dash is
            // declared on the next line.
            ctx.ExpectTypeDeclared<global::FPDF>();
            ctx.DeclareType<global::PDF_Dash>();
            
            #endregion
            
            #region Statements
            // The include's result is the constant 1.
            return 1L;
            
            #endregion
            
        }

        public static global::Pchp.Core.PhpValue IncludeDashValue(global::Pchp.Core.Context @ctx, global::Pchp.Core.PhpArray @locals, object @this, global::System.RuntimeTypeHandle @static)
        {
            // Runs the same include and wraps its long result as a PhpValue.
            return global::Pchp.Core.PhpValue.Create(IncludeDash(@ctx, @locals, @this, @static));
        }
    }
}
