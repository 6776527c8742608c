// Stand-in for FileDialogExtender, a third-party helper that switches the Windows open-file
// dialog to thumbnails by watching its owner's window messages. Mono's file dialog is not the
// Windows one, so this keeps the settings and changes nothing.
using System.Windows.Forms;

namespace FileDialogExtender
{
    public class FileDialogExtender
    {
        public enum DialogViewTypes { Icons, List, Details, Thumbnails, Tiles }

        public DialogViewTypes DialogViewType { get; set; }
        public bool Enabled { get; set; }

        public void WndProc(ref Message m) { }
    }
}
