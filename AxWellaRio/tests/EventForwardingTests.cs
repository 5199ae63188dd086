using System;
using System.Linq;
using System.Reflection;
using Xunit;

namespace AxWellaRio.Tests
{
    public class EventForwardingTests
    {
        /// <summary>
        /// Records what a handler received and rewrites every string field of the event arguments.
        /// </summary>
        private class Recorder
        {
            public int Calls;
            public object Sender;
            public object[] Received;

            public void Handle(object sender, object e)
            {
                Calls++;
                Sender = sender;
                var fields = e.GetType().GetFields().Where(f => f.FieldType == typeof(string)).ToArray();
                Received = fields.Select(f => f.GetValue(e)).ToArray();
                foreach (var field in fields)
                {
                    field.SetValue(e, field.GetValue(e) + " changed");
                }
            }

            public void Handle0()
            {
                Calls++;
            }

            public void Handle1(ref string a)
            {
                Calls++;
                a += " changed";
            }

            public void Handle2(ref string a, ref string b)
            {
                Calls++;
                a += " changed";
                b += " changed";
            }
        }

        private static object[] NumberedArguments(MethodInfo method)
        {
            return method.GetParameters().Select(p => (object)("argument " + p.Position)).ToArray();
        }

        /// <summary>
        /// Each COM event the control calls on the multicaster raises the wrapper event of the same
        /// name with the wrapper as sender and the arguments in order; a handler's edits go back
        /// through the ref arguments. With no handler the event is dropped and nothing changes.
        /// </summary>
        [Fact]
        public void MulticasterRaisesEachWrapperEventAndCopiesChangesBack()
        {
            var ax = new AxMITEZOBaseOpenApi();
            var multicaster = new AxMITEZOBaseOpenApiEventMulticaster(ax);
            var methods = typeof(WellaRio._DLGUBaseOpenApiEvents).GetMethods();
            Assert.Equal(12, methods.Length);
            foreach (var method in methods)
            {
                var arguments = NumberedArguments(method);
                method.Invoke(multicaster, arguments);
                Assert.Equal(NumberedArguments(method), arguments);

                var recorder = new Recorder();
                var wrapperEvent = typeof(AxMITEZOBaseOpenApi).GetEvent(method.Name);
                wrapperEvent.AddEventHandler(ax, Delegate.CreateDelegate(wrapperEvent.EventHandlerType, recorder, typeof(Recorder).GetMethod("Handle")));
                method.Invoke(multicaster, arguments);
                Assert.True(recorder.Calls == 1, method.Name);
                Assert.Same(ax, recorder.Sender);
                Assert.Equal(NumberedArguments(method), recorder.Received);
                Assert.Equal(NumberedArguments(method).Select(a => a + " changed"), arguments);
            }
        }

        /// <summary>
        /// The sink helpers of WellaRio and TASBASEOPENAPILib pass each event, ref arguments included, to the delegate
        /// set for it, and drop it when none is set.
        /// </summary>
        [Theory]
        [InlineData(typeof(WellaRio._DLGUBaseOpenApiEvents_SinkHelper), 12)]
        [InlineData(typeof(TASBASEOPENAPILib._DTASBaseOpenApiEvents_SinkHelper), 13)]
        public void SinkHelperForwardsEachEventToItsDelegate(Type sinkType, int eventCount)
        {
            var methods = sinkType.GetInterfaces().Single().GetMethods();
            Assert.Equal(eventCount, methods.Length);
            foreach (var method in methods)
            {
                var sink = Activator.CreateInstance(sinkType, nonPublic: true);
                var arguments = NumberedArguments(method);
                method.Invoke(sink, arguments);
                Assert.Equal(NumberedArguments(method), arguments);

                var recorder = new Recorder();
                var field = sinkType.GetField("m_" + method.Name + "Delegate");
                field.SetValue(sink, Delegate.CreateDelegate(field.FieldType, recorder, "Handle" + arguments.Length));
                method.Invoke(sink, arguments);
                Assert.True(recorder.Calls == 1, method.Name);
                Assert.Equal(NumberedArguments(method).Select(a => a + " changed"), arguments);
            }
        }
    }
}
