using System;
using System.Reflection;

//
// 程序集信息
//
// 有关程序集的一般信息由以下
// 控制。更改这些特性值可修改
// 与程序集关联的信息。
//
[assembly: AssemblyTitle("VCProAudioCodecX Control")]
[assembly: AssemblyDescription("VCPro Audio Codec Activex Control")]
[assembly: AssemblyConfiguration("")]
[assembly: AssemblyCompany("ObvoTec Communications")]
[assembly: AssemblyProduct("VCPro SDK")]
[assembly: AssemblyCopyright("Copyright (c) 2005 ObvoTec Communications")]
[assembly: AssemblyTrademark("")]
[assembly: AssemblyCulture("")]

//
// 程序集的版本信息由下面
// 四个值组成: 
//
//      Major Version
//      Minor Version 
//      Build Number
//      Revision
//
// 可以指定所有这些值，也可以使用“修订号”和“生成号”的默认值，
// 方法是按如下所示使用“*”:
[assembly: AssemblyVersion("3.0.0.0")]

//
// 要对程序集进行签名，必须指定要使用的密钥。详细信息请参阅 Microsoft .NET Framework
// 文档中有关 AssemblyKeyFile 的信息。
//
// 下列特性控制用于签名的密钥。注意:
// (*) 如果未指定密钥，则程序集不会被签名。
// (*) KeyName 引用已经安装在计算机上的加密服务提供程序(CSP)中的一个密钥。引用 KeyFile
//     值优先于 KeyName 值。
// (*) 如果 KeyFile 和 KeyName 值都指定，则会发生下列过程: 
//     (1) 如果 KeyName 在 CSP 中找不到，则使用 KeyFile。 
//     (2) 如果 KeyName 存在，并且指定了 KeyFile，则将 KeyFile 复制到 CSP 中，
//         位置标识是 KeyName。
//         也就是说，完成 "sn -i <KeyFile> <KeyName>" 命令。
//     (3) 如果 KeyName 存在，但是指定是 KeyFile 为空字符串(""),
//         则使用 KeyName 中的密钥对程序集进行签名。
[assembly: AssemblyKeyFile("")]
[assembly: AssemblyKeyName("")]
