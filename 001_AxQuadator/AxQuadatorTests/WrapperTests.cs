/*
 * Exercises the wrappers with no live control. A multicaster is driven directly to show that
 * events reach handlers with the wrapper as sender. Members used before the control exists throw
 * errors that name them.
 */
using System;
using AxQuadator;
using Xunit;

namespace AxQuadatorTests
{
	public class WrapperTests
	{
		[Fact]
		public void MulticasterRaisesTheWrappersEventWithTheWrapperAsSender()
		{
			using (var telnet = new AxRENVINIA5250X())
			{
				object sender = null;
				telnet.OnScreenChange += (s, e) => sender = s;

				// Built straight on the wrapper, so no control or window handle is needed to raise
				// the event.
				new AxRENVINIA5250XEventMulticaster(telnet).OnScreenChange();

				Assert.Same(telnet, sender);
			}
		}

		[Fact]
		public void OnAidKeyAnswersFalseWithoutHandlersAndTheLastHandlersAnswerOtherwise()
		{
			using (var hook = new AxRenviniaXAidHook())
			{
				var multicaster = new AxRenviniaXAidHookEventMulticaster(hook);
				Assert.False(multicaster.OnAidKey("Enter"));

				string seen = null;
				hook.OnAidKey += (s, e) => { seen = e.value; return true; };
				Assert.True(multicaster.OnAidKey("PF3"));
				Assert.Equal("PF3", seen);

				// A second handler's false overrides the first handler's true, so only the last
				// answer counts.
				hook.OnAidKey += (s, e) => false;
				Assert.False(multicaster.OnAidKey("PF3"));
			}
		}

		[Fact]
		public void AMemberUsedBeforeTheControlExistsNamesItself()
		{
			using (var telnet = new AxRENVINIA5250X())
			{
				var ex = Assert.Throws<AxHost.InvalidActiveXStateException>(() => telnet.Host);
				Assert.Contains("Host", ex.Message);
				ex = Assert.Throws<AxHost.InvalidActiveXStateException>(() => telnet.SendAid("Enter"));
				Assert.Contains("SendAid", ex.Message);
			}
		}
	}
}
