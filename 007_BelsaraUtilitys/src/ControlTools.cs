/*
 * Collects a control's descendants depth-first, each child before its own children, optionally
 * keeping only controls whose runtime type is exactly the given type.
 */
using System.Windows.Forms;
using System.Collections.Generic;
using System;

namespace Belsara.Utilitys
{
  public static class ControlTools
  {
    public static Control[] GetAllControls(Control topControl)
    {
      return GetAllControls(topControl, null);
    }

    public static Control[] GetAllControls(Control topControl, Type type)
    {
      List<Control> list = new List<Control>();
      foreach (Control childControl in topControl.Controls) {
        if (type == null || ReferenceEquals(childControl.GetType(), type)) {
          list.Add(childControl);
        }

        // Forms are still listed but are not descended into, so the controls of a nested form are
        // left out.
        if (!(childControl is Form)) {
          list.AddRange(ControlTools.GetAllControls(childControl, type));
        }
      }
      return list.ToArray();
    }

  }
}
