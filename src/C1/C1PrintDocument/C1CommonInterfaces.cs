/*
 * Declares the public contracts between a print document and its engine. IC1PrintDocument offers
 * page settings, generation calls and direct text, image and line output, and hands out an
 * IC1DocEngine. That engine exposes the source and render trees, a busy flag, page and document
 * events, and save and load. ICommonAgent is the factory side: it creates engines, documents,
 * drawels, print helpers, line and image-alignment definitions and string formats, all through
 * interfaces. The enums at the end are the alignment, HTML table-of-contents and unit choices
 * these calls take.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;

using C1.C1PrintDocument.DocEngine;
using C1.C1PrintDocument.DocEngine.Src;
using C1.C1PrintDocument.Util;
using LanleTo;

#pragma warning disable 1591

namespace C1.C1PrintDocument
{
    // Some forward declarations
    public interface IPageHeader { }
    public interface IPageFooter { }

    #region Object model for high level document/page concepts
    [EditorBrowsable(EditorBrowsableState.Never)]
    public interface IC1PrintDocument
    {
        /// <summary>
        /// Header and footer come through get_-prefixed methods instead of properties, so this
        /// interface gives callers no way to assign them.
        /// </summary>
        IPageHeader get_PageHeader();
        IPageFooter get_PageFooter();

        PageSettings PageSettings { set; get; }
        string DocumentName { set; get; }
 
        bool IsGenerating { get; }
        IC1DocEngine DocEngine { get; }

        bool GenerateDocumentHandled { get; }
        void Generate(PageSettings ps);
        void Generate();
        void StartDoc();
        void EndDoc();
        void KillDoc();
        void NewColumn();
        void NewPage();
        void NewPageConfigure();

        /// <summary>
        /// Position, width and height are typed object, so these signatures fix no numeric type or
        /// unit; each direct-render call hands an IMeasureInfo back to the caller.
        /// </summary>
        IMeasureInfo RenderDirectText_I(object X, object Y, string text, object width, Font font, Color textColor, AlignHorzEnum horzAlign);
        IMeasureInfo RenderDirectImage_I(object X, object Y, Image image, object width, object height, IImageAlignDef imageAlign);
        IMeasureInfo RenderDirectLine(object fromX, object fromY, object toX, object toY, ILineDef line);
    }

    [EditorBrowsable(EditorBrowsableState.Advanced)]
    public interface IC1DocEngine
    {
        string Name { set; get; }
        string DisplayName { set; get; }

        /// <summary>
        /// DesignerSerializationVisibility.Hidden stops the designer from writing these properties
        /// into generated code.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        IDrawelRoot SourceTree { set; get; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        C1.C1PrintDocument.DocEngine.Render.IRoot RenderTree { get; }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        bool Busy  // indicates that no api actions allowed
        { set; get; }
        event EventHandler BusyChanged;
        void CheckNotBusy(bool turnOn);
        
        // Document level ops:
        event DocumentStartedHandler DocumentStarted;
        void Clear();
        void RefreshViewer();

        // Page level ops:
		void Render();
		void RenderBegin();
		void RenderNext();
        void RenderEnd();
        event PageAddedHandler PageAdded;
        event PageChangedHandler PageChanged;
        event PageRemovedHandler PageRemoved;
        event PageInsertedHandler PageInserted;
        event DocumentEndedHandler DocumentEnded;

        void SetSourceTreeIsFresh();

        string DefaultFileExtension { get; }
        string DefaultFileDescription { get; }
        bool Save(string path);
        bool Save(System.IO.Stream stream);
        bool Load(string path);
        bool Load(System.IO.Stream stream);

        event LongOpInProgressHandler LongOpInProgress;
        /// <summary>
        /// The out flag lets an implementation pass a cancel decision back to the caller; the
        /// overload without parameters returns none.
        /// </summary>
        void OnLongOpInProgress(out bool cancel);
        void OnLongOpInProgress();
    }

    [EditorBrowsable(EditorBrowsableState.Never)]
    public interface IDocumentElementBase
    {
        double Height { get; set; }
    }
#endregion

    #region // Concept extension points 

    public interface ICommonAgent
    {
        IC1DocEngine NewC1DocEngine();
        IC1PrintDocument NewC1PrintDocument();
        /// <param name="info">C1D info.</param>
        /// <returns>C1 print document.</returns>
        [EditorBrowsable(EditorBrowsableState.Never)]
        IC1PrintDocument NewC1PrintDocument(string info);
        IDrawel NewDrawel(Type drawelIfaceType); 

        /* EXPORT -------------------------------------------------------- */

        C1.C1PrintDocument.Export.IExportProviders AvailableExportProviders { get; }

        /* PRINTING ------------------------------------------------------- */

        IPrintHelper NewPrintHelper(IC1PrintDocument c1PrintDoc);
        IPrintHelper NewPrintHelper(IC1DocEngine c1DocEngine);
        /// <summary>
        /// Besides the document and engine overloads, a helper can be built from three
        /// PrintHelperBase callbacks alone: page image by number, highest page number and document
        /// name.
        /// </summary>
        IPrintHelper NewPrintHelper(PrintHelperBase.GetPageImage getPageImage, PrintHelperBase.GetMaxPageNo getMaxPageNo, PrintHelperBase.GetDocumentName getDocumentName);
 

        /* LOCALIZATION ------------------------------------------------------- */

        PaperSize GetCurrentLocaleDefaultPaperSize();
        PaperSize GetDefaultPaperSize();

        /* WINDOWS DEPENDENT -------------------------------------------------- */

        StringFormat GetStringFormat(bool wordWrap, Names.HorzTextAlignment hAlign, Names.VertTextAlignment vAlign);

        /* CLIENT VISIBLE STRUCTS (NOT IDrawels) ------------------------------ */

        IImageAlignDef NewImageAlignDef(ImageAlignHorzEnum alignHor, ImageAlignVertEnum alignVert, bool stretchHor, bool stretchVert, bool keepAspectRatio, bool tileHor, bool tileVert);
        ILineDef NewLineDef(Color color, double widthPt);

    }
#endregion

    #region Enumerations
    /// <summary>
    /// Members run Left=0, Right=1, Center=2, Justify=3, unlike Names.HorzTextAlignment (left,
    /// center, right, justify), so a cast maps Right onto center; convert by name.
    /// </summary>
    public enum AlignHorzEnum
    {
        Left,
        Right,
        Center,
        Justify
    }

    /// <summary>
    /// Default comes first, so an unset value of this type reads as Default (0) rather than Left;
    /// AlignInParentVertEnum follows the same pattern.
    /// </summary>
    public enum AlignInParentHorzEnum
    {
        Default,
        Left,
        Right,
        Center,
        Justify
    }

    public enum AlignInParentVertEnum
    {
        Default,
        Top,
        Bottom,
        Center,
        Justify
    }

    /// <summary>
    /// Here Bottom=1 and Center=2, while Names.VertTextAlignment orders top, center, bottom, so
    /// convert by name here as well.
    /// </summary>
    public enum AlignVertEnum
    {
        Top,
        Bottom,
        Center,
        Justify
    }

    public enum HtmlTOCLinksLocationEnum
    {
        TopPage,
        LeftFrame,
        RightFrame,
        TopFrame,
        BottomFrame
    }

    public enum HtmlTOCTypeEnum
    {
        None,
        Outline,
        PageLinks
    }

    /// <summary>
    /// There is no Justify here; stretching and tiling are separate booleans in
    /// ICommonAgent.NewImageAlignDef.
    /// </summary>
    public enum ImageAlignHorzEnum
    {
        Left,
        Right,
        Center
    }

    public enum ImageAlignVertEnum
    {
        Top,
        Bottom,
        Center
    }

    public enum SideEnum
    {
        Left,
        Top,
        Right,
        Bottom
    }

    public enum UnitTypeEnum
    {
        Cm,
        Em,
        Ex,
        Inch,
        Mm,
        Percentage,
        Pica,
        Pixel,
        Point,
        Twip,
        Document,
        InHs
    }
    #endregion
}
