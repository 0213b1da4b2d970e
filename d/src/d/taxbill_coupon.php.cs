/*
 * Draws one payment coupon onto the object held in the caller's local $pdf. It does this through a
 * fixed sequence of instance calls: position, fill colour, line, font, rectangle and cell. Nearly
 * every coordinate is an offset from the locals $x and $y2, so the whole coupon moves when those
 * two values change. Every input is read from the caller's locals array, which must be filled
 * first, and the method also writes $y, $sp and $boxrow back into it. Each call goes through its
 * own static call site, created once per type and reused on later runs. RenderCouponValue only
 * wraps RenderCoupon's result.
 */
#pragma warning disable 109

namespace d
{
#region Types

	/// <summary>
	/// <p>Class representing the main script file <c>taxbill_coupon.php</c>.</p>
	/// </summary>
	[global::Pchp.Core.Script(@"taxbill_coupon.php", 637896764923755809L)]
	public
	abstract class @taxbill_coupon_php
	{
		#region Fields

		/// <summary>
		/// <p>A call site for the call of method <c>setxy</c> with 2 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long>> setXYOriginSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>SetFillColor</c> with 1 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long>> setFillColorSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"SetFillColor", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>Rect</c> with 5 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber, long, long, string>> rectFillSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"Rect", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>SetLineWidth</c> with 1 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, double>> setLineWidthSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, double>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"SetLineWidth", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>SetDash</c> with 0 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam>> setDashSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"SetDash", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>Rect</c> with 5 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber, long, long, string>> rectDrawSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"Rect", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>SetFont</c> with 3 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, double>> setFontHeaderSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, double>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>setxy</c> with 2 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>> setXYBox2ASite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>cell</c> with 6 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.IndirectLocal, long, long, string>> cellBox2ASite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.IndirectLocal, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>setxy</c> with 2 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>> setXYBox2BSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>cell</c> with 6 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.IndirectLocal, long, long, string>> cellBox2BSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.IndirectLocal, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>SetFont</c> with 3 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> setFontTitleSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>setxy</c> with 2 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.PhpNumber>> setXYTitleSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>cell</c> with 6 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.PhpString, long, long, string>> cellTitleSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.PhpString, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>SetFont</c> with 3 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> setFontLabelSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>SetFont</c> with 3 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> setFontLookupSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>setxy</c> with 2 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>> setXYLookupSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>cell</c> with 6 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.PhpString, long, long, string>> cellLookupSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.PhpString, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>SetFont</c> with 3 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> setFontBarcodeSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>setxy</c> with 2 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>> setXYBarcodeSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>cell</c> with 6 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.PhpString, long, long, string>> cellBarcodeSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.PhpString, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>SetFont</c> with 3 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> setFontParcelSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>setxy</c> with 2 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>> setXYParcelHeadSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>cell</c> with 6 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.IndirectLocal, long, long, string>> cellParcelHeadSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.IndirectLocal, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>setxy</c> with 2 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>> setXYParcelViewSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>cell</c> with 6 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.IndirectLocal, long, long, string>> cellParcelViewSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.IndirectLocal, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>setxy</c> with 2 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>> setXYLotSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>cell</c> with 6 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>> cellLotSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>setxy</c> with 2 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>> setXYNameSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>cell</c> with 6 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>> cellNameSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>SetFont</c> with 3 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> setFontPaymentSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>setxy</c> with 2 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>> setXYPayBySite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>cell</c> with 6 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.PhpString, long, long, string>> cellPayBySite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.PhpString, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>setxy</c> with 2 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>> setXYPaymentSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>cell</c> with 6 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, string, long, long, string>> cellPaymentSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, string, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>setxy</c> with 2 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>> setXYLateLabelSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>cell</c> with 6 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.PhpString, long, long, string>> cellLateLabelSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.PhpString, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>setxy</c> with 2 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>> setXYLateAmountSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>cell</c> with 6 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, string, long, long, string>> cellLateAmountSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, string, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>SetFont</c> with 3 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> setFontMailToHeadSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>setxy</c> with 2 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>> setXYMailToHeadSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>cell</c> with 6 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, string, long, long, string>> cellMailToHeadSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, string, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>SetFont</c> with 3 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> setFontMailToSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>setxy</c> with 2 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpValue>> setXYMailToRowSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpNumber, global::Pchp.Core.PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		/// <summary>
		/// <p>A call site for the call of method <c>cell</c> with 6 params.</p>
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>> cellMailToRowSite = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

		#endregion

		#region Functions

		/// <summary>
		/// <p>Evaluates the main script body of the file <c>taxbill_coupon.php</c>.</p>
		/// </summary>
		[global::System.CodeDom.Compiler.GeneratedCodeAttribute("peachpie.compiler", null)]
		public static long RenderCoupon(global::Pchp.Core.Context ctx, global::Pchp.Core.PhpArray locals, object @this, global::System.RuntimeTypeHandle @static)
		{
			// Tells ctx that this script type is being included before any local is read or any
			// drawing call runs. A drawing call that throws later therefore still happens after
			// this step.
			ctx.OnInclude< @taxbill_coupon_php >();

			// Moves the position to the absolute point 0,0 using literal arguments. This is the
			// only position call in the method that uses neither $x nor $y2.
			setXYOriginSite.Target(setXYOriginSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 0L, 0L);

			// Passes the single integer 216 as the colour argument. The call sits before the first
			// Rect, the one passed style "F", so moving it below that Rect changes the order in
			// which $pdf receives the two calls.
			setFillColorSite.Target(setFillColorSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 216L);

			// Computes the corner as $x + 2 and $y2 + 4 with a fixed size of 100 by 16.
			// PhpNumber.Add accepts any PHP value, so numeric strings in $x or $y2 are added as
			// numbers. For example, $x = 10 and $y2 = 100 give a corner at 12,104 and a far corner
			// at 112,120.
			rectFillSite.Target(rectFillSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"x"], 2L), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y2"], 4L), 100L, 16L, @"F");

			// Passes the line width as the double 0.1, which is why this call site's last
			// parameter type is double rather than long.
			setLineWidthSite.Target(setLineWidthSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 0.1);

			// Called with no arguments, so its call site carries only the target, context and
			// caller type. It sits between the line-width call and the second Rect.
			setDashSite.Target(setDashSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static));

			// Repeats the exact rectangle expression of the "F" call above, differing only in the
			// style string "D". Any change to the box's position or size must be made in both
			// calls, or the two rectangles stop coinciding.
			rectDrawSite.Target(rectDrawSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"x"], 2L), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y2"], 4L), 100L, 16L, @"D");

			// Uses the fractional size 9.5, so this SetFont call site is typed with a double,
			// while every other SetFont site in this type takes a long.
			setFontHeaderSite.Target(setFontHeaderSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), @"ArialNarrowBold", @"", 9.5);

			// Positions the first header line at $x + 2, $y2 + 6, two units below the rectangle's
			// top edge at $y2 + 4. With $y2 = 100 the line starts at 106, inside the box's
			// vertical range of 104 to 120.
			setXYBox2ASite.Target(setXYBox2ASite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"x"], 2L), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y2"], 6L));

			// The cell width of 100 matches the rectangle width, and "C" is passed as the last
			// argument. $BOX2A is handed over as an IndirectLocal bound to locals and the name, so
			// the call site reads the variable itself rather than a copy taken beforehand.
			cellBox2ASite.Target(cellBox2ASite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 100L, 3L, new global::Pchp.Core.IndirectLocal(locals, @"BOX2A"), 0L, 0L, @"C");

			setXYBox2BSite.Target(setXYBox2BSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"x"], 2L), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y2"], 10L));

			// Same width, height and final arguments as the first header cell. The text comes from
			// $BOX2B, again passed through an IndirectLocal.
			cellBox2BSite.Target(cellBox2BSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 100L, 3L, new global::Pchp.Core.IndirectLocal(locals, @"BOX2B"), 0L, 0L, @"C");

			// Sets the font with an integer size of 16, larger than any other size in this method,
			// for the title line drawn next.
			setFontTitleSite.Target(setFontTitleSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), @"ArialNarrow", @"", 16L);

			// Passes $x itself, through an IndirectLocal, instead of $x plus an offset. That is
			// why this setxy site's first parameter is IndirectLocal while the other setxy sites
			// take a PhpNumber. The title starts at $y2 + 15.
			setXYTitleSite.Target(setXYTitleSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), new global::Pchp.Core.IndirectLocal(locals, @"x"), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y2"], 15L));

			// Builds the title from three pieces in a blob sized for three parts. It joins a
			// literal prefix, the value of $cpn, and a closing literal.
			var titleText = new global::Pchp.Core.PhpString.Blob(3);
			titleText.Add(@"** School Tax Payment Coupon ");
			// Appends $cpn through ctx, which converts the value to text under the context's
			// rules. This lets a number or another non-string value be joined into the title.
			titleText.Add(((global::Pchp.Core.PhpHashtable)locals)[@"cpn"], ctx);
			titleText.Add(@" **");
			// The title cell is 103 wide, three units wider than the rectangle drawn above. It is
			// passed the finished string built from the blob.
			cellTitleSite.Target(cellTitleSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 103L, 3L, new global::Pchp.Core.PhpString(titleText), 0L, 0L, @"C");

			setFontLabelSite.Target(setFontLabelSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), @"ArialNarrowBold", @"", 8L);

			// Sets the font used by the lookup line drawn next at size 10.
			setFontLookupSite.Target(setFontLookupSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), @"ArialNarrow", @"", 10L);

			// Starts the left column at $x + 7, $y2 + 26. The parcel column further down uses $x +
			// 49 on the same $y2 + 26 row, so the two blocks sit side by side.
			setXYLookupSite.Target(setXYLookupSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"x"], 7L), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y2"], 26L));

			// Joins $LOOKUPID and $INTERIM with one space between them. For example, "123" and "A"
			// would become "123 A".
			var lookupText = new global::Pchp.Core.PhpString.Blob(3);
			lookupText.Add(((global::Pchp.Core.PhpHashtable)locals)[@"LOOKUPID"], ctx);
			lookupText.Add(@" ");
			lookupText.Add(((global::Pchp.Core.PhpHashtable)locals)[@"INTERIM"], ctx);
			// Draws the joined lookup text in a cell 32 wide and 3 high, passing "L" as the last
			// argument.
			cellLookupSite.Target(cellLookupSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 32L, 3L, new global::Pchp.Core.PhpString(lookupText), 0L, 0L, @"L");

			// Switches to the barcode font at size 28 for the single barcode cell that follows.
			setFontBarcodeSite.Target(setFontBarcodeSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), @"3of9barcode", @"", 28L);

			// Places the barcode 7 units below the lookup line, at $x + 7, $y2 + 33.
			setXYBarcodeSite.Target(setXYBarcodeSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"x"], 7L), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y2"], 33L));

			// Wraps $LOOKUPID in asterisks, the start and stop character of Code 39 (3 of 9)
			// barcodes. For example, "123" becomes "*123*". Because the lookup text line also
			// reads $LOOKUPID, the barcode and the printed id always come from the same value.
			var barcodeText = new global::Pchp.Core.PhpString.Blob(3);
			barcodeText.Add(@"*");
			barcodeText.Add(((global::Pchp.Core.PhpHashtable)locals)[@"LOOKUPID"], ctx);
			barcodeText.Add(@"*");
			// The barcode cell is 35 wide and 3 high, slightly wider than the 32-wide lookup text
			// cell above it.
			cellBarcodeSite.Target(cellBarcodeSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 35L, 3L, new global::Pchp.Core.PhpString(barcodeText), 0L, 0L, @"L");

			// Sets the size-12 font used by the parcel block in the right-hand column.
			setFontParcelSite.Target(setFontParcelSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), @"CourierBold", @"", 12L);

			// Opens the right column at $x + 49, $y2 + 26. Its three lines follow at 4-unit steps:
			// 26, 30 and 34.
			setXYParcelHeadSite.Target(setXYParcelHeadSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"x"], 49L), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y2"], 26L));

			// Draws $ParcelHead in a 60-wide cell. It passes 0 and 1 as the fourth and fifth
			// arguments, where the header cells used 0 and 0.
			cellParcelHeadSite.Target(cellParcelHeadSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 60L, 3L, new global::Pchp.Core.IndirectLocal(locals, @"ParcelHead"), 0L, 1L, @"L");

			// Second parcel line, at $y2 + 30.
			setXYParcelViewSite.Target(setXYParcelViewSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"x"], 49L), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y2"], 30L));

			// Draws $ParcelPrintView with the same width and trailing arguments as the parcel head
			// cell.
			cellParcelViewSite.Target(cellParcelViewSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 60L, 3L, new global::Pchp.Core.IndirectLocal(locals, @"ParcelPrintView"), 0L, 1L, @"L");

			// Third parcel line, at $y2 + 34.
			setXYLotSite.Target(setXYLotSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"x"], 49L), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y2"], 34L));

			// Reads $row['LOT1'] through an IndirectLocal for $row plus an ArrayItem chain link
			// keyed "LOT1". The call site resolves the element when the call runs, not before.
			cellLotSite.Target(cellLotSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 60L, 3L, new global::Pchp.Core.IndirectLocal(locals, @"row"), new global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>() { Key = (global::Pchp.Core.PhpValue)(@"LOT1"), }, 0L, 0L, @"L");

			// Returns to the left column at $x + 7, $y2 + 41, below both the barcode and the
			// parcel block.
			setXYNameSite.Target(setXYNameSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"x"], 7L), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y2"], 41L));

			// Draws $row['NAME'] through the same IndirectLocal and ArrayItem pattern as the lot
			// cell. This cell is 20 wide and 2 high.
			cellNameSite.Target(cellNameSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 20L, 2L, new global::Pchp.Core.IndirectLocal(locals, @"row"), new global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>() { Key = (global::Pchp.Core.PhpValue)(@"NAME"), }, 0L, 0L, @"L");

			// Passes the same font arguments as the parcel block again before the payment rows.
			// The rows below therefore get them regardless of the font calls in between.
			setFontPaymentSite.Target(setFontPaymentSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), @"CourierBold", @"", 12L);

			// The pay-by row sits at $x + 7, $y2 + 49, eight units below the name line.
			setXYPayBySite.Target(setXYPayBySite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"x"], 7L), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y2"], 49L));

			// Joins the literal label with $payby in a two-part blob.
			var payByText = new global::Pchp.Core.PhpString.Blob(2);
			payByText.Add(@"Payment Due By: ");
			payByText.Add(((global::Pchp.Core.PhpHashtable)locals)[@"payby"], ctx);
			// Draws the pay-by text in a cell 20 wide and 3 high, with 0 and 1 as the fourth and
			// fifth arguments.
			cellPayBySite.Target(cellPayBySite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 20L, 3L, new global::Pchp.Core.PhpString(payByText), 0L, 1L, @"L");

			// Places the amount on the same row as the pay-by label but at $x + 85. With width 16,
			// the cell spans $x + 85 to $x + 101, just inside the rectangle's right edge at $x +
			// 102.
			setXYPaymentSite.Target(setXYPaymentSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"x"], 85L), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y2"], 49L));

			// Formats $payment as a double with two decimals, "." as the decimal point and "," as
			// the thousands separator, then prefixes "$". For example, 1234.5 becomes "$1,234.50".
			// The result is a plain string, so this site's text parameter is string rather than
			// PhpString.
			cellPaymentSite.Target(cellPaymentSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 16L, 3L, string.Concat("$", global::Pchp.Library.Strings.number_format(((global::Pchp.Core.PhpHashtable)locals)[@"payment"].ToDouble(), 2, @".", @",")), 0L, 1L, @"R");

			// Draws the late-payment row only when $late compares greater than the string "!"
			// under the runtime's loose comparison. An empty string compares lower than "!" and
			// skips the whole block. The same $late value serves both as this test and as the
			// amount printed below.
			if (global::Pchp.Core.Comparison.Compare(((global::Pchp.Core.PhpHashtable)locals)[@"late"], (global::Pchp.Core.PhpValue)(@"!")) > 0)
			{
				// The late row sits 5 units below the pay-by row, at $x + 7, $y2 + 54.
				setXYLateLabelSite.Target(setXYLateLabelSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"x"], 7L), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y2"], 54L));

				// Builds the late label from the literal prefix and the same $payby value used on
				// the pay-by row.
				var lateText = new global::Pchp.Core.PhpString.Blob(2);
				lateText.Add(@"After ");
				lateText.Add(((global::Pchp.Core.PhpHashtable)locals)[@"payby"], ctx);
				// Uses the same width, height and trailing arguments as the pay-by label cell, so
				// the two labels line up.
				cellLateLabelSite.Target(cellLateLabelSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 20L, 3L, new global::Pchp.Core.PhpString(lateText), 0L, 1L, @"L");

				// Places the late amount in the same $x + 85 column as the payment amount, on the
				// late row.
				setXYLateAmountSite.Target(setXYLateAmountSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"x"], 85L), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y2"], 54L));

				// Formats $late exactly as the payment amount is formatted. For example, a $late
				// value of 1300 becomes "$1,300.00".
				cellLateAmountSite.Target(cellLateAmountSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 16L, 3L, string.Concat("$", global::Pchp.Library.Strings.number_format(((global::Pchp.Core.PhpHashtable)locals)[@"late"].ToDouble(), 2, @".", @",")), 0L, 1L, @"R");
			}

			// Overwrites the caller's $y with the string "72", the offset from $y2 of the first
			// mailing row. PhpNumber.Add treats this numeric string as 72 in the loop below.
			locals.SetItemValue(new global::Pchp.Core.IntStringKey(@"y"), /*string*/@"72");

			// Stores the row step "3" in $sp. The loop adds it to $y after each row, giving
			// mailing rows at 72, 75, 78 and so on.
			locals.SetItemValue(new global::Pchp.Core.IntStringKey(@"sp"), /*string*/@"3");

			// Sets a size-9 font with style "B" for the heading of the mailing block.
			setFontMailToHeadSite.Target(setFontMailToHeadSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), @"Arial", @"B", 9L);

			// Puts the heading at $x + 25, $y2 + 67, five units above the first mailing row at $y2
			// + 72.
			setXYMailToHeadSite.Target(setXYMailToHeadSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"x"], 25L), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y2"], 67L));

			// Draws the literal heading text in a cell 34 wide and 4 high, with 0 and 1 as the
			// fourth and fifth arguments.
			cellMailToHeadSite.Target(cellMailToHeadSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 34L, 4L, @"Payable and Mail to:", 0L, 1L, @"L");

			// Sets the size-8 font shared by every mailing row drawn in the loop.
			setFontMailToSite.Target(setFontMailToSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), @"Arial", @"", 8L);

			// Gets a foreach enumerator over $boxRA with false as the second argument, so the loop
			// reads values rather than aliasing the array's elements.
			global::Pchp.Core.IPhpEnumerator enumerator = global::Pchp.Core.Operators.GetForeachEnumerator(((global::Pchp.Core.PhpHashtable)locals)[@"boxRA"], false, @static);
			// The try/finally ensures the enumerator is disposed even if a drawing call inside the
			// loop throws.
			try
			{
				// Runs once per element of $boxRA. An empty $boxRA draws no rows and leaves $y at
				// "72".
				while (enumerator.MoveNext())
				{
					// Copies the current element's value into $boxrow, overwriting any $boxrow the
					// caller had. The last element stays there after the loop.
					locals.SetItemValue(new global::Pchp.Core.IntStringKey(@"boxrow"), enumerator.CurrentValue.GetValue());

					// Places the row at $x + 35 and $y2 + $y. The current $y goes into the site as
					// a PhpValue. With $y2 = 100, the first three rows land at 172, 175 and 178.
					setXYMailToRowSite.Target(setXYMailToRowSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"x"], 35L), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y2"], ((global::Pchp.Core.PhpHashtable)locals)[@"y"]));

					// Draws $boxrow[7] through an IndirectLocal and an ArrayItem keyed by the
					// integer 7. Each row uses a cell 60 wide and 2 high.
					cellMailToRowSite.Target(cellMailToRowSite, ((global::Pchp.Core.PhpHashtable)locals)[@"pdf"], ctx, new global::Pchp.Core.Dynamic.CallerTypeParam( @static), 60L, 2L, new global::Pchp.Core.IndirectLocal(locals, @"boxrow"), new global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>() { Key = (global::Pchp.Core.PhpValue)(7L), }, 0L, 0L, @"L");

					// Advances $y by $sp only after the row is drawn, which is why the first row
					// uses 72 rather than 75. After three elements, $y is left in locals as 81.
					locals.SetItemValue(new global::Pchp.Core.IntStringKey(@"y"), global::Pchp.Core.PhpNumber.Add(((global::Pchp.Core.PhpHashtable)locals)[@"y"], ((global::Pchp.Core.PhpHashtable)locals)[@"sp"]));
				}
			}
			finally
			{
				// Releases the enumerator on both normal completion and an exception from a call
				// in the loop.
				enumerator.Dispose();
			}

			// Returns 1 whenever the body completes; no branch returns any other value.
			return 1L;
		}


		/// <summary>
		/// <p>Evaluates the main script body of the file <c>taxbill_coupon.php</c> and returns its result as a value.</p>
		/// </summary>
		[global::System.CodeDom.Compiler.GeneratedCodeAttribute("peachpie.compiler", null)]
		public static global::Pchp.Core.PhpValue RenderCouponValue(global::Pchp.Core.Context ctx, global::Pchp.Core.PhpArray locals, object @this, global::System.RuntimeTypeHandle @static)
		{
			// Runs RenderCoupon with the same arguments, including all its reads and writes of
			// locals, and boxes the returned 1 as a PhpValue.
			return (global::Pchp.Core.PhpValue)RenderCoupon(ctx, locals, @this, @static);
		}

		#endregion
	}

#endregion
}
