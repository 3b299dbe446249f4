/*
 * Declares control printing: a printable control returns an IC1ControlPrinter, which is set up by
 * Initialize and then produces output portion by portion.
 */
using System;
using System.Windows.Forms;

using C1.C1PrintDocument.DocEngine;
using C1.C1PrintDocument.DocEngine.Src;
using C1.C1PrintDocument.Util;

namespace C1.C1PrintDocument.ControlPrinters
{
    public interface IC1ControlPrintable
    {
        IC1ControlPrinter GetPrinter();
    }

    public interface IC1ControlPrinter
    {
        event EventHandler WidthChanged;
        event EventHandler HeightChanged;

        double WidthMm { get; }
        double HeightMm { get; }

        /// <summary>
        /// All sizes are millimetres; each call reports the size produced, its drawel, and whether
        /// output is finished.
        /// </summary>
        void GeneratePortion(
            bool   generateAll,
            double availableHeightMm,
            double availableWidthMm,
            out double generatedHeightMm,
            out double generatedWidthMm,
            out IDrawel drawel,
            out bool finished);

        void Initialize(ControlPrintInfoBase info);
    }
}
