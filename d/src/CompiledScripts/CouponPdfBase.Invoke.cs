using System;
using System.Linq.Expressions;
using Pchp.Core;
using Pchp.Core.Reflection;
using p = Pchp.Core;

namespace CompiledScripts
{
    public abstract partial class CouponPdfBase
    {
        /// <summary>
        /// Runs the payment coupon script and returns its result.
        /// </summary>
        public static PhpValue Invoke(Context ctx, PhpArray locals, object @this, RuntimeTypeHandle self) => RenderPaymentCoupons(ctx, locals, @this, self);
    }
}
