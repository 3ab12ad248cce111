' Gathers machine identification values: one value from a registry key under HKEY_LOCAL_MACHINE,
' several properties from WMI query results, and the current user and machine names. Each WMI
' method runs a ManagementObjectSearcher with query text from Resources2.StringTable and reads
' named properties from the returned objects. The methods share no state, and only CPUID注册表 is
' Shared.
Imports System.Management
Imports Microsoft.Win32

Public Class Hardware
	Function 硬盘id注册表()
		Dim rkHKLM As RegistryKey = Registry.LocalMachine
		'硬盘信息是存在于注册表中的
		Dim rk As RegistryKey = rkHKLM.OpenSubKey(Resources2.StringTable.awr(13122))
		' The null-conditional call gives Nothing instead of throwing when the subkey does not
		' exist.
		Return rk?.GetValue(Resources2.StringTable.awr(13278))
	End Function

	Function 硬盘idwmi()
		'使用WMI获取
		Dim moSearcher As New ManagementObjectSearcher(Resources2.StringTable.awr(13302))
		Dim systemName As String
		' Each pass overwrites systemName, so the result comes from the last object enumerated,
		' and it is Nothing when there are no results.
		For Each moItem As ManagementObject In moSearcher.Get()
			Dim Model As String
			Dim vers As String
			Model = moItem(Resources2.StringTable.awr(13364)) '型号
			systemName = moItem(Resources2.StringTable.awr(13386)) '系列号
			vers = moItem(Resources2.StringTable.awr(13414)) ''电脑厂商
		Next

		Return systemName
	End Function

	Shared Function CPUID注册表()
		Dim sCPUID As String
		Dim moSearcher As ManagementObjectSearcher = New ManagementObjectSearcher(Resources2.StringTable.awr(13428))
		For Each moItem As ManagementObject In moSearcher.Get()
			''取处理器ID
			sCPUID = moItem(Resources2.StringTable.awr(13490)) ''处理器ID
		Next
		Return sCPUID
	End Function

	Function MacandIP()
		Dim Mac As String = TextHelper.azf("")
		Dim id As String '机器码中的 ID号
		Dim forWmi As ManagementObjectSearcher
		Dim query1 As ManagementObjectCollection
		forWmi = New ManagementObjectSearcher(Resources2.StringTable.awr(13516))
		query1 = forWmi.Get()

		For Each er As ManagementObject In query1
			If CBool(er(Resources2.StringTable.awr(13614))) Then
				Mac = CType(er(Resources2.StringTable.awr(13636)), String)
				id = CType(er(Resources2.StringTable.awr(13660))(0), String)
				' The loop stops at the first object whose flag property is true, so Mac keeps its
				' initial value when no object matches.
				Exit For
			End If
		Next
		Return Mac
	End Function

	Function 系统类型与内存()
		Dim vers As String     ''版本
		Dim moSearcher As ManagementObjectSearcher = New ManagementObjectSearcher(Resources2.StringTable.awr(13682))
		For Each moItem As Object In moSearcher.Get()
			Dim mf As String     ''系列号
			mf = moItem(Resources2.StringTable.awr(13754)) ' 系统型号
			vers = moItem(Resources2.StringTable.awr(13778)) '系统版本
		Next
		Return vers

	End Function


	Function 用户名和电脑名()
		Dim name As List(Of String) = New List(Of String)
		Dim uname As String = Environment.UserName
		Dim hname As String = Environment.MachineName
		name.Add(uname)
		name.Add(hname)
		' Index 0 holds the user name and index 1 holds the machine name.
		Return name.ToArray

	End Function
End Class
