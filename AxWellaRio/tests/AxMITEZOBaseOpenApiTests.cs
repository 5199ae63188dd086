using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace AxWellaRio.Tests
{
    public class AxMITEZOBaseOpenApiTests
    {
        /// <summary>
        /// The wrapper placed on a form as a caller does: without Windows COM the control is never
        /// created, so ocx stays null and every method of the control throws InvalidActiveXStateException.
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
                var methods = typeof(AxMITEZOBaseOpenApi).GetMethods(BindingFlags.Public | BindingFlags.Instance | BindingFlags.DeclaredOnly).Where(m => !m.IsSpecialName).ToArray();
                Assert.Equal(57, methods.Length);
                foreach (var method in methods)
                {
                    var arguments = method.GetParameters().Select(p => p.ParameterType == typeof(string) ? "" : Activator.CreateInstance(p.ParameterType)).ToArray();
                    var thrown = Assert.Throws<TargetInvocationException>(() => method.Invoke(ax, arguments));
                    Assert.True(thrown.InnerException is AxHost.InvalidActiveXStateException, method.Name);
                }
            }
        }
    }
}
