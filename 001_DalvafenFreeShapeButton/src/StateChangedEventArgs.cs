/*
 * Carries the new State to StateChanged handlers after a transition.
 */
using System;

namespace Dalvafen.FreeShapeButton {
	public class StateChangedEventArgs : EventArgs {
		public readonly State State;

		internal StateChangedEventArgs(State state) {
			this.State = state;
		}
	}
}
