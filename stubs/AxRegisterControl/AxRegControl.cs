// Stands in for the registration ActiveX control (AxRegisterControl.AxRegControl, the host of
// the COM control of RegisterControl). Its sign-in/licence service is not rebuilt: this plain
// control only says that registration is not available here and never registers anything.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace AxRegisterControl
{
    public class AxRegControl : UserControl, ISupportInitialize
    {
        public AxRegControl() =>
            Controls.Add(new Label { Text = "Registration is not available here.", Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter });

        // Set by the designer from the form's resources; may be null. Nothing reads it.
        public AxHost.State OcxState { get; set; }

        public void init() { }
        public void Closeinit() { }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
