// The assembly version has the format "{Major}.{Minor}.{Build}.{Revision}".

[assembly: System.Reflection.AssemblyVersion("1.0.0.0")]
