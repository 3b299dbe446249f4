/*
 * Declares the engine's event delegate types and two enums. DocumentStartedOpEnum lists the
 * operations Clear, Render, Load, Refresh and Other, with None as its zero value. DrawelBoundsEnum
 * lives in the Render namespace.
 */
using System.Windows.Forms;

using C1.C1PrintDocument.DocEngine;
using C1.C1PrintDocument.DocEngine.Src;
using C1.C1PrintDocument.DocEngine.Render;
using C1.C1PrintDocument.Util;

namespace C1.C1PrintDocument.DocEngine
{
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
	public enum DocumentStartedOpEnum
	{
		None,		        // when DocumentStarted not yet called
		Clear,
		Render,
		Load,
        Refresh,
		Other
	}

    #region // External dependencies
    /// <summary>
    /// Each delegate follows the (object sender, args) event pattern with its own args type,
    /// matching the events declared on IC1DocEngine.
    /// </summary>
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
    public delegate void DocumentStartedHandler(object sender, DocumentStartedArgs e);
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
    public delegate void PageAddedHandler(object sender, PageAddedArgs e);
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
    public delegate void PageChangedHandler(object sender, PageChangedArgs e);
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
    public delegate void PageRemovedHandler(object sender, PageRemovedArgs e);
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
    public delegate void PageInsertedHandler(object sender, PageInsertedArgs e);
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
    public delegate void DocumentEndedHandler(object sender, DocumentEndedArgs e);
    #endregion
}

namespace C1.C1PrintDocument.DocEngine.Render
{
    /// <summary>
    /// All is the first member, so default(DrawelBoundsEnum) is All rather than one of the inner
    /// boxes.
    /// </summary>
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
    public enum DrawelBoundsEnum
    {
        All,
        Border,
        Padding,
        Content
    }
}
