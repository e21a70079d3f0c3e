' Holds the state and controls of the main window of an application that talks to a USB HID-class
' device. The fields keep device handles, the device path, a detection flag and byte-sized address
' and data values, alongside Hid and DeviceManagement helper objects. The constructor records a
' shared default instance before InitializeComponent runs. Dispose releases the designer component
' container and then hands off to the base form.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports System.Threading
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	#Region " Members "
	''' <summary>
	''' Declared as IntPtr rather than Integer, so it holds a pointer-sized value in both 32-bit and
	''' 64-bit processes.
	''' </summary>
	Private DeviceNotificationHandle As IntPtr
	Private ExclusiveAccess As Boolean
	''' <summary>
	''' This handle and ReadHandle and WriteHandle below are 32-bit Integer values, unlike the
	''' IntPtr notification handle above.
	''' </summary>
	Private HIDHandle As Integer
	Private HIDUsage As String
	Private MyDeviceDetected As Boolean
	Private MyDevicePathName As String
	''' <summary>
	''' Each form instance creates its own Hid object, after MyBase.New returns and before the rest
	''' of the constructor body runs.
	''' </summary>
	Dim MyHID As New Hid
	Private ReadHandle As Integer
	Private WriteHandle As Integer
	
	#End Region
	#Region " Members "
	''' <summary>
	''' These Byte fields hold only 0 to 255. With Option Strict Off, assigning an Integer such as
	''' 300 compiles, but it throws OverflowException at run time.
	''' </summary>
	Dim ConnK As Boolean
	Dim Fadd As Byte
	Dim Ladd As Byte
	Dim HexAdd As Byte
	Dim HexData As Byte
	Dim MyDeviceManagement As New DeviceManagement
	
	''' <summary>
	''' WithEvents lets any handler with a Handles clause for this checkbox attach when the field is
	''' assigned.
	''' </summary>
	Friend WithEvents chkUseControlTransfersOnly As System.Windows.Forms.CheckBox
	#End Region
	
	''' <summary>
	''' Shared across all frmMain objects. It holds the one instance treated as the default, and it
	''' stays Nothing until a constructor sets it.
	''' </summary>
	Private Shared m_vb6FormDefInstance As frmMain
	Private Shared m_InitializingDefInstance As Boolean
	Friend frmMy As frmMain

#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		' Only the first qualifying instance becomes the default. For example, the start-up form's
		' first New sets it, and a second New finds it already set and leaves it unchanged.
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				' Assembly.EntryPoint is Nothing when the executing assembly has no entry point,
				' so the comparison would throw. The empty Catch swallows that, and the instance
				' then simply is not made the default.
				Try 
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is False when the call comes from the finalizer. In that case, other managed
		' objects such as the component container must not be touched.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Runs whether Disposing is True or False, so the base form always gets to release its own
		' resources.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' These control fields have no initializer and are Nothing until assigned. Assigning a
	''' WithEvents field hooks up any Handles-clause handlers for that control.
	''' </summary>
	Friend WithEvents _Picture2_1 As System.Windows.Forms.PictureBox
	Friend WithEvents Frame1 As System.Windows.Forms.Panel
	Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Registers As System.Windows.Forms.ComboBox
	Friend WithEvents StatusWin As System.Windows.Forms.ComboBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Monitors As System.Windows.Forms.GroupBox
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents RSSITV As System.Windows.Forms.TextBox
	Friend WithEvents BIASTV As System.Windows.Forms.TextBox
	Friend WithEvents MDTV As System.Windows.Forms.TextBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents RSSITD As System.Windows.Forms.TextBox
	Friend WithEvents BIASTD As System.Windows.Forms.TextBox
	Friend WithEvents MDTD As System.Windows.Forms.TextBox
	Friend WithEvents TempTV As System.Windows.Forms.TextBox
	Friend WithEvents TempTD As System.Windows.Forms.TextBox
	Friend WithEvents VCCTV As System.Windows.Forms.TextBox
	Friend WithEvents VCCTD As System.Windows.Forms.TextBox
	Friend WithEvents Label54 As System.Windows.Forms.Label
	Friend WithEvents Label45 As System.Windows.Forms.Label
	Friend WithEvents Label44 As System.Windows.Forms.Label
	Friend WithEvents Label42 As System.Windows.Forms.Label
	Friend WithEvents Label41 As System.Windows.Forms.Label
	Friend WithEvents Label40 As System.Windows.Forms.Label
	Friend WithEvents Label58 As System.Windows.Forms.Label
	Friend WithEvents Label57 As System.Windows.Forms.Label
	Friend WithEvents Label56 As System.Windows.Forms.Label
	Friend WithEvents Label55 As System.Windows.Forms.Label
	Friend WithEvents LUTChange As System.Windows.Forms.Button
	Friend WithEvents Clabel1 As System.Windows.Forms.Label
	Friend WithEvents CLabel2 As System.Windows.Forms.Label
	Friend WithEvents Cbox2 As System.Windows.Forms.TextBox
	Friend WithEvents Cbox1 As System.Windows.Forms.TextBox
	Friend WithEvents ModuleID As System.Windows.Forms.GroupBox
	Friend WithEvents Label62 As System.Windows.Forms.Label
	Friend WithEvents SerNum As System.Windows.Forms.TextBox
	Friend WithEvents Label59 As System.Windows.Forms.Label
	Friend WithEvents BOMV As System.Windows.Forms.TextBox
	Friend WithEvents BoardV As System.Windows.Forms.TextBox
	Friend WithEvents PDate As System.Windows.Forms.TextBox
	Friend WithEvents Label65 As System.Windows.Forms.Label
	Friend WithEvents Label68 As System.Windows.Forms.Label
	Friend WithEvents Label69 As System.Windows.Forms.Label
	Friend WithEvents FirmV As System.Windows.Forms.TextBox
	Friend WithEvents RS0 As System.Windows.Forms.Button
	Friend WithEvents RS1 As System.Windows.Forms.Button
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents MemCom2 As System.Windows.Forms.ComboBox
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents ByteData2 As System.Windows.Forms.TextBox
	Friend WithEvents ByteAdd2 As System.Windows.Forms.TextBox
	Friend WithEvents cmdRD2Byte As System.Windows.Forms.Button
	Friend WithEvents cmdWR2Byte As System.Windows.Forms.Button
	Friend WithEvents Label63 As System.Windows.Forms.Label
	Friend WithEvents Label64 As System.Windows.Forms.Label
	Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
	Friend WithEvents Add2Byte2 As System.Windows.Forms.TextBox
	Friend WithEvents Label70 As System.Windows.Forms.Label
	Friend WithEvents Data2ByteH2 As System.Windows.Forms.TextBox
	Friend WithEvents Label71 As System.Windows.Forms.Label
	Friend WithEvents cmdWR2Byte2 As System.Windows.Forms.Button
	Friend WithEvents cmdRd2Byte2 As System.Windows.Forms.Button
	Friend WithEvents Data2ByteL2 As System.Windows.Forms.TextBox
	Friend WithEvents Label74 As System.Windows.Forms.Label
	Friend WithEvents Label75 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label76 As System.Windows.Forms.Label
#End Region
End Class
