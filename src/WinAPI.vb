''' <summary>
''' Wraps user32 and kernel32 calls behind simpler public overloads: finding a window by class,
''' sending it a string through WM_COPYDATA, opening an existing file for reading, and reading one
''' block of it as code page 932 text. The message and read overloads reset and reuse the shared cds
''' and ovp fields on each call, so calls on one instance from several threads would share them.
''' </summary>
Public Class WinAPI

	'ウィンドウクラス検索
	Private Declare Function FindWindow Lib "user32.dll" Alias "FindWindowA" (ByVal lpClassName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpWindowName As String) As Integer
	'データ送信メッセージを示す定数
	Private Const WM_COPYDATA As Integer = 74
	'構造体定義
	Private Structure COPYDATASTRUCT
		Dim dwData As Integer	'適当な数値
		Dim cbData As Integer	'送信データのバイト数
		Dim lpData As String	'送りたいデータ
	End Structure
	'構造体変数の定義
	Private cds As COPYDATASTRUCT
	'送信データ
	Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As COPYDATASTRUCT) As Integer

	'OVERLAPPED構造体定義
	Private Structure OVERLAPPED
		Dim Internal As Integer 'DWORD
		Dim InternalHigh As Integer 'DWORD
		Dim offset As Integer 'DWORD
		Dim OffsetHigh As Integer 'DWORD
		Dim hEvent As Integer 'HANDLE
	End Structure
	Private ovp As OVERLAPPED
	Private Const GENERIC_READ As Integer = &H80000000	'アクセスモード
	Private Const FILE_ATTRIBUTE_NORMAL As Integer = &H80	'属性およびフラグ
	Private Const OPEN_EXISTING As Integer = &H3	'作成、ファイルが存在しない場合は作成に失敗する
	Private Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As Integer, ByVal dwCreationDistribution As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As IntPtr
	Private Declare Function ReadFile Lib "kernel32" Alias "ReadFile" (ByVal hFile As IntPtr, ByVal lpBuffer() As Byte, ByVal NumberOfBytesToRead As Integer, ByRef lpNumberOfBytesRead As Integer, ByRef lpOverlapped As OVERLAPPED) As Integer


	'呼び出し元の引数がないケースのオーバーロード
	Public Function FindWindow(ByVal SClassName As String) As Integer
		' Passing vbNullString gives a null window name, so only the class name is matched, and
		' the result is 0 when no window is found.
		Return FindWindow(SClassName, vbNullString)
	End Function

	'メッセージ送受信
	Public Function SendMessage(ByVal hWnd As IntPtr, ByVal SMsg As String) As Integer

		'構造体変数の定義
		cds = New COPYDATASTRUCT
		' Uses this class's own Len, so "abc" gives 3 bytes plus 1 for the terminating NUL, 4 in
		' total, while dwData stays 0.
		cds.cbData = Len(SMsg)
		cds.lpData = SMsg
		'処理結果
		Return SendMessage(hWnd, WM_COPYDATA, 0, cds)

	End Function

	'ファイルを作成
	Public Function CreateFile(ByVal SFileName As String) As IntPtr
		' Share mode 0 keeps other opens out while the handle is held, and OPEN_EXISTING makes a
		' missing file fail instead of being created, returning the invalid handle value.
		Return CreateFile(SFileName, GENERIC_READ, 0, 0, OPEN_EXISTING, FILE_ATTRIBUTE_NORMAL, 0)

	End Function

	'ファイルを読み込む
	Public Function ReadFile(ByVal hFile As IntPtr) As String

		' Array bounds are inclusive, so one call reads at most 1025 bytes and any longer file is
		' cut off.
		Dim BBuf(1024) As Byte	'1025バイト読み込み
		Dim ByteRead As Integer

		' A fresh zeroed OVERLAPPED makes each read start at offset 0 of the file.
		ovp = New OVERLAPPED	'構造体変数を初期化

		If ReadFile(hFile, BBuf, BBuf.Length, ByteRead, ovp) <> 0 Then
			' Only the ByteRead bytes that were read are decoded, with no NULs after them.
			ReadFile = System.Text.Encoding.GetEncoding(932).GetString(BBuf, 0, ByteRead)
		Else
			ReadFile = "Error"
		End If

	End Function

	'文字列の長さを返す（バイト）
	Public Function Len(ByVal Sleng As String) As Integer
		' Counts code page 932 bytes, where a double-byte character counts 2, then adds 1 for the
		' NUL, so two such characters give 5.
		Return System.Text.Encoding.GetEncoding(932).GetByteCount(Sleng) + 1
	End Function
End Class
