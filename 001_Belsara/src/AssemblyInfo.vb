Imports System.Reflection
Imports System.Runtime.InteropServices

' アセンブリ全体の情報は、以下の属性セットを使って制御されます。
' .NET のアセンブリに関する変更点の詳しい情報を調べるには、以下の項目を確認できます。

' アセンブリに設定されているタイトル
<Assembly: AssemblyTitle("CAPS-NET.AST for Public")> 

' アセンブリに設定されている説明
<Assembly: AssemblyDescription("")> 

' アセンブリに設定している会社に関する情報
<Assembly: AssemblyCompany("株式会社エグザンプル")> 

' アセンブリに設定している著作権に関する情報
<Assembly: AssemblyCopyright("Copyright (C) 2007,2008 Belsara.Co.,Ltd. All rights reserved.")> 

' アセンブリに設定している商標に関する情報
<Assembly: AssemblyTrademark("")> 

' COM から参照可能な型を作成する場合のみ、以下の GUID を設定して下さい。
' (.TLB ファイルを作成する場合)
<Assembly: Guid("aaf2c810-61f8-4ebc-8ee0-290ef92f8bc5")> 


' アセンブリのバージョン情報
' アセンブリの次の項目を制御する主バージョンを変更する場合は以下の項目を設定します。
'   バージョン番号
'   ファイル バージョン
'   リビジョン番号
<Assembly: AssemblyVersion("2.0.1.10")> 
<Assembly: AssemblyFileVersion("2.0.1.10")> 
