' アセンブリに関する一般情報は以下の属性セットをとおして制御されます。
' アセンブリに関連付けられている情報を変更するには、
' これらの属性値を変更してください。

' アセンブリ属性の値を確認します

<Assembly: System.Reflection.AssemblyTitle("OverflowChecker")> 
<Assembly: System.Reflection.AssemblyDescription("")> 
<Assembly: System.Reflection.AssemblyCompany("Contoso Press Ltd.")> 
<Assembly: System.Reflection.AssemblyProduct("OverflowChecker")> 
<Assembly: System.Reflection.AssemblyCopyright("Copyright © Contoso Press Ltd.")> 
<Assembly: System.Reflection.AssemblyTrademark("")> 

<Assembly: System.Runtime.InteropServices.ComVisible(False)>

<Assembly: System.Reflection.AssemblyVersion("1.0.3.0")> 
<Assembly: System.Reflection.AssemblyFileVersion("1.0.3.0")> 

'テスト プロジェクトはフォームのコントロールと共有の変数を使います
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("OverflowChecker.Tests")>
