/*
 * Subscribes a handler to the application's system-variable-changed event and unsubscribes it
 * again. A flag makes repeated calls to Do or Undo attach or detach the handler at most once.
 */
using System;

using Autodesk.AutoCAD.ApplicationServices;
using Common;

namespace EventsWatcher {
  public class btApplicationEvents {
    /// <summary>
    /// True while the handler is attached. Do sets it before subscribing, and Undo clears it after
    /// unsubscribing.
    /// </summary>
    bool m_bDone;

    public btApplicationEvents() {
      m_bDone = false;
      Do();
    }

    public void Do() {
      if (m_bDone == false) {
        m_bDone = true;
      } else
        return;

      try {
        Application.SystemVariableChanged += callback_SystemVariableChanged;
      } catch (System.Exception e) {
        Common.Methods.Message(e);
      }
    }

    public void Undo() {
      if (m_bDone == false) {
        return;
      }

      try {
        Application.SystemVariableChanged -= callback_SystemVariableChanged;
      } catch (System.Exception e) {
        Common.Methods.Message(e);
      }
      m_bDone = false;
    }

    void callback_SystemVariableChanged(object sender, SystemVariableChangedEventArgs e) {
      if (e.Name == "VIEWDIR")
        return;
    }
  }
}
