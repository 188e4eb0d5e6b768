/*
 * Dialog that collects a proxy address, port and credentials and hands the result back through the
 * public proxy field, which stays null unless OK succeeds. On load it selects default credentials
 * and port 8080, and the radio button decides whether the user-name and password group can be
 * edited.
 */
using System;
using System.Windows.Forms;
using System.Net;
namespace winDebit
{
    public partial class frmProxySettings : Form
    {
        /// <summary>
        /// Read by the caller after the dialog closes; null means the dialog was closed without
        /// valid input.
        /// </summary>
        public WebProxy proxy = null;
        
        public frmProxySettings()
        {
            InitializeComponent();
        }

        private void rbDefault_CheckedChanged(object sender, EventArgs e)
        {
            if (rbDefault.Checked)
            {
                groupBoxUserDefinedCredentials.Enabled = false;   
            }
            else
            {
                groupBoxUserDefinedCredentials.Enabled = true;
            }
        }

        private void frmProxySettings_Load(object sender, EventArgs e)
        {
            rbDefault.Checked = true;
            txtPort.Text = "8080";
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // The port must parse as Int32 and lie within IPEndPoint.MinPort to MaxPort, 0 to
            // 65535. The checks run left to right, so Convert.ToInt32 is only reached for text
            // that IsInteger accepted.
            if (IsInteger(txtPort.Text) == false || txtPort.Text.Trim()=="" || Convert.ToInt32(txtPort.Text) < IPEndPoint.MinPort || Convert.ToInt32(txtPort.Text) > IPEndPoint.MaxPort)
            {
                MessageBox.Show("Port is not valid", "Proxy Settings", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            else
            {
                IPAddress oIPAddress;
                // Only a literal IPv4 or IPv6 address is accepted; host names fail TryParse.
                if (IPAddress.TryParse(txtIPAddress.Text, out oIPAddress) == true)
                {
                    proxy = new WebProxy(oIPAddress.ToString(), Convert.ToInt32(txtPort.Text));
                    if (rbDefault.Checked == true)
                    {
                        proxy.Credentials = CredentialCache.DefaultNetworkCredentials;
                    }
                    else
                    {
                        NetworkCredential oCredential = new NetworkCredential(txtUserName.Text, txtPassword.Text);
                        proxy.Credentials = oCredential;
                    }
                    // The dialog closes only after proxy has been built.
                    this.Close();
                }
                else
                {
                    MessageBox.Show("IPAddress is not valid", "Proxy Settings", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
        }

        /// <summary>
        /// Whether Convert.ToInt32 accepts the text, found by catching its exception.
        /// </summary>
        private bool IsInteger(String theValue)
        {
            try
            {
                Convert.ToInt32(theValue);
                return true;
            }
            catch
            {
                return false;
            }
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.Close();
        }
    }
}
