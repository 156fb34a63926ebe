/*
 * Delegate for the StateChanged events raised by these controls.
 */
namespace Dalvafen.FreeShapeButton {
	public delegate void StateChangedEventHandler(object sender,
			StateChangedEventArgs se);
}
