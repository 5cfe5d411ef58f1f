/*
 * Declares the Win32 GetAsyncKeyState import together with named Windows virtual-key codes.
 * Callers can use them to poll whether a key or mouse button is down at the moment of the call,
 * rather than waiting for a keyboard message. A 256-byte buffer type, one byte per virtual-key
 * code, is declared along with a shared static instance of it.
 */
using System.Runtime.InteropServices;
using Microsoft.VisualBasic.CompilerServices;

namespace PBCAD.v8
{
	[StandardModule]
    internal sealed class mCaptureKey
    {

		/// <summary>
		/// kbByte stays null until Initialize is called, because a struct's default value leaves
		/// array fields unset.
		/// </summary>
		public struct KeyboardBytes
		{
			/// <summary>
			/// The attribute gives an upper bound of 255, that is 256 elements, which matches the
			/// array Initialize creates.
			/// </summary>
			[Microsoft.VisualBasic.VBFixedArray(255)]
			public byte[] kbByte;
			public void Initialize()
			{
				this.kbByte = new byte[256];
			}
		}
		/// <summary>
		/// This shared instance starts with a null kbByte, so Initialize must run before any index
		/// is read.
		/// </summary>
		public static mCaptureKey.KeyboardBytes kbArray;
		/// <summary>
		/// If the most significant bit of the result is set, the key is down right now, so a
		/// negative short means pressed. The least significant bit reports a press since an earlier
		/// call and is not reliable.
		/// </summary>
		[DllImport("user32", CharSet = CharSet.Ansi, EntryPoint = "GetAsyncKeyState", ExactSpelling = true, SetLastError = true)]
		public static extern short GetAsyncKeyState(int vKey);
		/// <summary>
		/// The MENU codes are the Alt keys; the L and R variants tell the left key from the right
		/// one.
		/// </summary>
		public const short KEY_MENU = 18;
		public const short KEY_LMENU = 164;
		public const short KEY_RMENU = 165;
		public const short KEY_SHIFT = 16;
		public const short KEY_LSHIFT = 160;
		public const short KEY_RSHIFT = 161;
		public const short KEY_CONTROL = 17;
		public const short KEY_LCONTROL = 162;
		public const short KEY_RCONTROL = 163;
		/// <summary>
		/// Mouse buttons use virtual-key codes too, so GetAsyncKeyState can poll them.
		/// </summary>
		public const short KEY_LBUTTON = 1;
		public const short KEY_MBUTTON = 4;
		public const short KEY_RBUTTON = 2;
		/// <summary>
		/// The numpad codes are contiguous, so KEY_NUMPAD0 + n gives digit n; for example 96 + 7 =
		/// 103.
		/// </summary>
		public const short KEY_NUMPAD0 = 96;
		public const short KEY_NUMPAD1 = 97;
		public const short KEY_NUMPAD2 = 98;

		public const short KEY_NUMPAD3 = 99;
		public const short KEY_NUMPAD4 = 100;
		public const short KEY_NUMPAD5 = 101;
		public const short KEY_NUMPAD6 = 102;
		public const short KEY_NUMPAD7 = 103;
		public const short KEY_NUMPAD8 = 104;
		public const short KEY_NUMPAD9 = 105;
		/// <summary>
		/// The function keys run contiguously, so Fn is 111 + n; for example F5 is 116 and F24 is
		/// 135.
		/// </summary>
		public const short KEY_F1 = 112;
		public const short KEY_F2 = 113;

		public const short KEY_F3 = 114;
		public const short KEY_F4 = 115;
		public const short KEY_F5 = 116;
		public const short KEY_F6 = 117;
		public const short KEY_F7 = 118;
		public const short KEY_F8 = 119;
		public const short KEY_F9 = 120;
		public const short KEY_F10 = 121;
		public const short KEY_F11 = 122;
		public const short KEY_F12 = 123;

		public const short KEY_F13 = 124;
		public const short KEY_F14 = 125;
		public const short KEY_F15 = 126;
		public const short KEY_F16 = 127;
		public const short KEY_F17 = 128;
		public const short KEY_F18 = 129;
		public const short KEY_F19 = 130;
		public const short KEY_F20 = 131;
		public const short KEY_F21 = 132;
		public const short KEY_F22 = 133;

		public const short KEY_F23 = 134;
		public const short KEY_F24 = 135;
		public const short KEY_ADD = 107;
		public const short KEY_ATTN = 246;
		public const short KEY_BACK = 8;
		public const short KEY_CANCEL = 3;
		public const short KEY_CAPITAL = 20;
		public const short KEY_CLEAR = 12;
		public const short KEY_CRSEL = 247;
		public const short KEY_DECIMAL = 110;

		public const short KEY_DELETE = 46;
		public const short KEY_DIVIDE = 111;
		public const short KEY_DOWN = 40;
		public const short KEY_END = 35;
		public const short KEY_EREOF = 249;
		public const short KEY_ESCAPE = 27;
		public const short KEY_EXECUTE = 43;
		public const short KEY_EXSEL = 248;
		public const short KEY_HELP = 47;
		public const short KEY_HOME = 36;

		public const short KEY_INSERT = 45;
		public const short KEY_LEFT = 37;
		public const short KEY_MULTIPLY = 106;
		public const short KEY_NEXT = 34;
		public const short KEY_NONAME = 252;
		public const short KEY_NUMLOCK = 144;
		public const short KEY_OEM_CLEAR = 254;
		public const short KEY_PA1 = 253;
		public const short KEY_PAUSE = 19;
		public const short KEY_PLAY = 250;

		public const short KEY_PRINT = 42;
		public const short KEY_PRIOR = 33;
		public const short KEY_PROCESSKEY = 229;
		public const short KEY_RETURN = 13;
		public const short KEY_RIGHT = 39;
		public const short KEY_SCROLL = 145;
		public const short KEY_SELECT = 41;
		public const short KEY_SEPARATOR = 108;
		public const short KEY_SNAPSHOT = 44;
		public const short KEY_SPACE = 32;
		public const short KEY_SUBTRACT = 109;

		public const short KEY_TAB = 9;
		public const short KEY_UP = 38;
		public const short KEY_ZOOM = 251;

	}

}
