/*
 * A TreeView that swallows window message 0x0203 and passes every other message to the standard
 * TreeView handling.
 */
using System;
using System.Windows.Forms;

namespace JalneRoControlLibrary
{
    public class MyTreeView : TreeView
    {
        protected override void WndProc(ref Message m)
        {
            if (m.Msg == 0x0203)
            {
                // Because base is not called, the TreeView never processes this message.
                m.Result = IntPtr.Zero;
            }
            else
            {
                base.WndProc(ref m);
            }
        }
    }
}
