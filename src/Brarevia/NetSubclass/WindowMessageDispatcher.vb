Imports System.Runtime.InteropServices

Namespace Brarevia.NetSubclass
Friend Class WindowMessageDispatcher

	''' <summary>
	''' Declares the user32 PostMessage call, which queues a message on a window's thread and
	''' returns without waiting.
	''' </summary>
	Friend Class NativeMethods
		<DllImport("user32.dll")> _
		Friend Shared Function PostMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Boolean
		End Function
	End Class

End Class
End Namespace
