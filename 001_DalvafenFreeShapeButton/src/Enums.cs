/*
 * State lists the control states, with Count sizing arrays; each DrawStateImage bit sits at 1 <<
 * (int)State.
 */
using System;
namespace Dalvafen.FreeShapeButton {
	public enum State {
		Normal = 0,
		Hover,
		Active,
		Disabled,
		Focused,
		DefaultButton,
		Count,
	}
	[FlagsAttribute()]
	public enum DrawStateImage {
		Never = 0x00,
		Normal = 0x01,
		Hover = 0x02,
		Active = 0x04,
		Disabled = 0x08,
		Focused = 0x10,
		DefaultButton = 0x20,
		Always = 0x3f,
	}
}
