namespace DDActiveReportsViewer2
{
  using System.Runtime.InteropServices;
  
  /// <summary>
  /// Receives viewer events and forwards each one to at most one handler, held in a public delegate
  /// field the host sets. An unset field drops that event without error.
  /// </summary>
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FHidden)]
  public sealed class IARViewerEvents_SinkHelper : IARViewerEvents
  {
    public IARViewerEvents_MouseDownEventHandler m_MouseDownDelegate;
    
    public IARViewerEvents_MouseMoveEventHandler m_MouseMoveDelegate;
    
    public IARViewerEvents_MouseUpEventHandler m_MouseUpDelegate;
    
    public IARViewerEvents_DblClickEventHandler m_DblClickDelegate;
    
    public IARViewerEvents_KeyDownEventHandler m_KeyDownDelegate;
    
    public IARViewerEvents_KeyPressEventHandler m_KeyPressDelegate;
    
    public IARViewerEvents_KeyUpEventHandler m_KeyUpDelegate;
    
    public IARViewerEvents_ToolbarClickEventHandler m_ToolbarClickDelegate;
    
    public IARViewerEvents__HyperLinkOldEventHandler m__HyperLinkOldDelegate;
    
    public IARViewerEvents_LoadCompletedEventHandler m_LoadCompletedDelegate;
    
    public IARViewerEvents_TOCClickEventHandler m_TOCClickDelegate;
    
    public IARViewerEvents_TOCSelChangeEventHandler m_TOCSelChangeDelegate;
    
    public IARViewerEvents__ErrorOldEventHandler m__ErrorOldDelegate;
    
    public IARViewerEvents_PrintAbortedEventHandler m_PrintAbortedDelegate;
    
    public IARViewerEvents_FindProgressEventHandler m_FindProgressDelegate;
    
    public IARViewerEvents_MouseOverEventHandler m_MouseOverDelegate;
    
    public IARViewerEvents_hyperLinkEventHandler m_hyperLinkDelegate;
    
    public IARViewerEvents_ZoomChangedEventHandler m_ZoomChangedDelegate;
    
    public IARViewerEvents_PageModeChangedEventHandler m_PageModeChangedDelegate;
    
    public IARViewerEvents_ControlLoadedEventHandler m_ControlLoadedDelegate;
    
    public IARViewerEvents_ErrorEventHandler m_ErrorDelegate;
    
    /// <summary>
    /// Stays 0 until the sink is connected. The connecting code stores the connection cookie here
    /// so the same connection can be removed later.
    /// </summary>
    public int m_dwCookie;
    
    public void MouseDown(short button, short shift, int x, int y)
    {
      // Each field holds a single delegate, so assigning it replaces the earlier handler. The null
      // check keeps an event with no handler from throwing back into the viewer.
      if ((m_MouseDownDelegate != null))
      {
        m_MouseDownDelegate(button, shift, x, y);
        return;
      }
    }
    
    public void MouseMove(short button, short shift, int x, int y)
    {
      if ((m_MouseMoveDelegate != null))
      {
        m_MouseMoveDelegate(button, shift, x, y);
        return;
      }
    }
    
    public void MouseUp(short button, short shift, int x, int y)
    {
      if ((m_MouseUpDelegate != null))
      {
        m_MouseUpDelegate(button, shift, x, y);
        return;
      }
    }
    
    public void DblClick()
    {
      if ((m_DblClickDelegate != null))
      {
        m_DblClickDelegate();
        return;
      }
    }
    
    /// <summary>
    /// keyCode is passed by reference, so a handler that changes or clears it changes what the
    /// viewer receives back. KeyPress and KeyUp follow the same rule.
    /// </summary>
    public void KeyDown(ref short keyCode, short shift)
    {
      if ((m_KeyDownDelegate != null))
      {
        m_KeyDownDelegate(ref keyCode, shift);
        return;
      }
    }
    
    public void KeyPress(ref short keyAscii)
    {
      if ((m_KeyPressDelegate != null))
      {
        m_KeyPressDelegate(ref keyAscii);
        return;
      }
    }
    
    public void KeyUp(ref short keyCode, short shift)
    {
      if ((m_KeyUpDelegate != null))
      {
        m_KeyUpDelegate(ref keyCode, shift);
        return;
      }
    }
    
    public void ToolbarClick(DDTool tool)
    {
      if ((m_ToolbarClickDelegate != null))
      {
        m_ToolbarClickDelegate(tool);
        return;
      }
    }
    
    public void _HyperLinkOld(short button, string link)
    {
      if ((m__HyperLinkOldDelegate != null))
      {
        m__HyperLinkOldDelegate(button, link);
        return;
      }
    }
    
    public void LoadCompleted()
    {
      if ((m_LoadCompletedDelegate != null))
      {
        m_LoadCompletedDelegate();
        return;
      }
    }
    
    public void TOCClick(short button, int entryIndex, int entryData)
    {
      if ((m_TOCClickDelegate != null))
      {
        m_TOCClickDelegate(button, entryIndex, entryData);
        return;
      }
    }
    
    public void TOCSelChange(int entryIndex)
    {
      if ((m_TOCSelChangeDelegate != null))
      {
        m_TOCSelChangeDelegate(entryIndex);
        return;
      }
    }
    
    public void _ErrorOld(short number, string description, int scode, string source, string helpFile, int helpContext, ref bool cancelDisplay)
    {
      if ((m__ErrorOldDelegate != null))
      {
        // Only the handler's out value reaches cancelDisplay; with no handler registered, the
        // caller's value is left as it was.
        m__ErrorOldDelegate(number, description, scode, source, helpFile, helpContext, out cancelDisplay);
        return;
      }
    }
    
    /// <summary>
    /// The event interface's form of _ErrorOld: cancelDisplay is out only, so it starts false.
    /// </summary>
    void IARViewerEvents._ErrorOld(short number, string description, int scode, string source, string helpFile, int helpContext, out bool cancelDisplay)
    {
      cancelDisplay = false;
      _ErrorOld(number, description, scode, source, helpFile, helpContext, ref cancelDisplay);
    }
    
    public void PrintAborted()
    {
      if ((m_PrintAbortedDelegate != null))
      {
        m_PrintAbortedDelegate();
        return;
      }
    }
    
    public void FindProgress(FindResults results)
    {
      if ((m_FindProgressDelegate != null))
      {
        m_FindProgressDelegate(results);
        return;
      }
    }
    
    public void MouseOver(int x, int y, string text)
    {
      if ((m_MouseOverDelegate != null))
      {
        m_MouseOverDelegate(x, y, text);
        return;
      }
    }
    
    /// <summary>
    /// A handler may replace link before it goes back to the viewer; with no handler, the link
    /// returns unchanged.
    /// </summary>
    public void hyperLink(short button, ref string link)
    {
      if ((m_hyperLinkDelegate != null))
      {
        m_hyperLinkDelegate(button, ref link);
        return;
      }
    }
    
    public void ZoomChanged()
    {
      if ((m_ZoomChangedDelegate != null))
      {
        m_ZoomChangedDelegate();
        return;
      }
    }
    
    public void PageModeChanged(bool pageMode)
    {
      if ((m_PageModeChangedDelegate != null))
      {
        m_PageModeChangedDelegate(pageMode);
        return;
      }
    }
    
    public void ControlLoaded()
    {
      if ((m_ControlLoadedDelegate != null))
      {
        m_ControlLoadedDelegate();
        return;
      }
    }
    
    /// <summary>
    /// Unlike _ErrorOld, cancelDisplay comes in as a ReturnBool object rather than by reference,
    /// and the handler is given that same object.
    /// </summary>
    public void Error(short number, string description, int scode, string source, string helpFile, int helpContext, ReturnBool cancelDisplay)
    {
      if ((m_ErrorDelegate != null))
      {
        m_ErrorDelegate(number, description, scode, source, helpFile, helpContext, cancelDisplay);
        return;
      }
    }
    
    /// <summary>
    /// Internal, so only this assembly can create sinks. Every handler starts unset and the cookie
    /// starts at 0, so no event is forwarded until the host assigns a field.
    /// </summary>
    internal IARViewerEvents_SinkHelper()
    {
      m_dwCookie = 0;
      m_MouseDownDelegate = null;
      m_MouseMoveDelegate = null;
      m_MouseUpDelegate = null;
      m_DblClickDelegate = null;
      m_KeyDownDelegate = null;
      m_KeyPressDelegate = null;
      m_KeyUpDelegate = null;
      m_ToolbarClickDelegate = null;
      m__HyperLinkOldDelegate = null;
      m_LoadCompletedDelegate = null;
      m_TOCClickDelegate = null;
      m_TOCSelChangeDelegate = null;
      m__ErrorOldDelegate = null;
      m_PrintAbortedDelegate = null;
      m_FindProgressDelegate = null;
      m_MouseOverDelegate = null;
      m_hyperLinkDelegate = null;
      m_ZoomChangedDelegate = null;
      m_PageModeChangedDelegate = null;
      m_ControlLoadedDelegate = null;
      m_ErrorDelegate = null;
    }
  }
}
