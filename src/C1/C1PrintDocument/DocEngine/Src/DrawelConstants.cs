/*
 * Holds one constant, the default length unit, Doc.
 */
namespace C1.C1PrintDocument.DocEngine.Src {
	using C1.C1PrintDocument.Util;

	#region DrawelConstants

	public class DrawelConstants {
        public const LengthUnit.Units DefaultUnits = LengthUnit.Units.Doc;
	}
	#endregion DrawelConstants
}
