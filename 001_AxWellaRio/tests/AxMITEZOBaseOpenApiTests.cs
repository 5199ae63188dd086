using System.Windows.Forms;
using Xunit;

namespace AxWellaRio.Tests
{
    public class AxMITEZOBaseOpenApiTests
    {
        /// <summary>
        /// The wrapper placed on a form as a caller does: without Windows COM the control is never
        /// created, so ocx stays null and a call throws InvalidActiveXStateException.
        /// </summary>
        [Fact]
        public void CallsThrowWhileNoControlIsAttached()
        {
            using (var form = new Form())
            {
                var ax = new AxMITEZOBaseOpenApi();
                ((System.ComponentModel.ISupportInitialize)ax).BeginInit();
                form.Controls.Add(ax);
                ((System.ComponentModel.ISupportInitialize)ax).EndInit();
                Assert.Throws<AxHost.InvalidActiveXStateException>(() => ax.ConnectServer("127.0.0.1", "5038", "user", "password"));
            }
        }
    }
}
