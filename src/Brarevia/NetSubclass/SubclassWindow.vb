Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Collections.Generic

Namespace Brarevia.NetSubclass
Public Class SubclassWindow
	Inherits NativeWindow
	Implements IDisposable

	Private _disposed As Boolean = False
	Private _enabled As Boolean = True
	Private _filterList As List(Of Integer) = Nothing
	Private _userData As Object = Nothing

	''' <summary>
	''' Create a new SubclassWindow object
	''' </summary>
	''' <param name="Handle">The Window Handle to Subclass.</param>
	Public Sub New(ByVal Handle As IntPtr)
		License.Check()

		' The list must exist before AssignHandle, because WndProc reads it as soon as the handle
		' is attached.
		_filterList = New List(Of Integer)()
		MyBase.AssignHandle(Handle)
	End Sub

	''' <summary>
	''' Occurs before the message is forwarded to the target window
	''' </summary>
	Public Event MessageBefore(ByRef m As Message, ByRef Handled As Boolean, ByRef ReturnValue As Integer)

	''' <summary>
	''' Occurs after the target window has processed the message
	''' </summary>
	Public Event MessageAfter(ByRef m As Message, ByRef ReturnValue As Integer)

	''' <summary>
	''' Occurs when a custom posted message ID has been received
	''' </summary>
	Public Event MessagePosted(ByVal wParam As Integer, ByVal lParam As Integer)

	''' <summary>
	''' Release the window handle, stop subclassing and dispose of this object
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose

		If _disposed = False Then
			_userData = Nothing

			_disposed = True
			MyBase.ReleaseHandle()

			If _filterList IsNot Nothing Then
				_filterList.Clear()
				' After Dispose, Filters returns Nothing.
				_filterList = Nothing
			End If
		End If

		GC.SuppressFinalize(Me)
	End Sub

	''' <summary>
	''' Subclass WndProc
	'''Forwards all messages to the MessageBefore event
	'''Optionally calls the default WndProc for this window
	'''Forwards all messages to the MessageAfter event
	'''Optionally posts a custom return value back to the window
	''' </summary>
	''' <param name="m">Object representing the Windows message</param>
	<DebuggerStepThrough()> _
	Protected Overrides Sub WndProc(ByRef m As Message)
		Dim handled As Boolean
		Dim returnValue As Integer

		Dim intercept As Boolean = Me._enabled
		' Handled starts False, so default handling runs unless a MessageBefore handler sets it
		' True.
		handled = False : returnValue = 0

		If intercept = True Then
			' An empty filter list means every message is intercepted.
			If Me._filterList.Count > 0 Then
				' Message 0 is the posted return value, so it is filtered by the original message
				' ID it carries in wParam.
				If m.Msg = 0 Then
					intercept = Me._filterList.Contains(m.WParam.ToInt32())
				Else
					intercept = Me._filterList.Contains(m.Msg)
				End If
			End If
		End If

		If intercept = True Then
			If m.Msg = 0 Then
				RaiseEvent MessagePosted(m.WParam.ToInt32(), m.LParam.ToInt32())
			Else
				'Raise the MessageBefore event
				RaiseEvent MessageBefore(m, handled, returnValue)

				'if Handled was left False then call the default wndproc as this is a window sub-class
				If handled = False Then MyBase.WndProc(m)

				'Then raise the MessageAfter event
				RaiseEvent MessageAfter(m, returnValue)

				'If returnValue <> 0 then post it back to the window
				If returnValue <> 0 Then
					' A nonzero return value is posted back as message 0, with wParam holding the
					' original message ID and lParam the value. For example, message 16 with
					' return value 5 later raises MessagePosted(16, 5).
					WindowMessageDispatcher.NativeMethods.PostMessage(m.HWnd, 0, New IntPtr(m.Msg), New IntPtr(returnValue))
				End If
			End If
		Else
			' Disabled or unlisted messages go straight to default handling and raise no events.
			MyBase.WndProc(m)
		End If
	End Sub

	''' <summary>
	''' Enables or disables message interception.
	''' </summary>
	Public Property Enabled() As Boolean
		Get
			Return _enabled
		End Get
		Set(ByVal value As Boolean)
			_enabled = value
		End Set
	End Property

	''' <summary>
	''' Collection of messages to intercept.
	''' </summary>
	Public ReadOnly Property Filters() As List(Of Integer)
		Get
			Return _filterList
		End Get
	End Property
End Class
End Namespace
