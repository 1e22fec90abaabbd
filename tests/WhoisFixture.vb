Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>
''' Runs the whois stand-in on port 43 with stubs/registry.txt, and makes a folder holding
''' stubs/servers.lst and TestRegistrars.xml (as Registrars.xml) the current folder, where the
''' program reads them.
''' </summary>
Public Class WhoisFixture
    Implements IDisposable

    ''' <summary>
    ''' Listens on the whois port on loopback; Start fails if another process already holds it.
    ''' </summary>
    Private ReadOnly mListener As New TcpListener(IPAddress.Loopback, 43)
    ''' <summary>
    ''' Captured before the constructor changes folders, so Dispose can restore it.
    ''' </summary>
    Private ReadOnly mstrOldFolder As String = Environment.CurrentDirectory
    ''' <summary>
    ''' A random temp folder per run; Dispose deletes it with its contents.
    ''' </summary>
    Private ReadOnly mstrFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Dim strBase As String = AppDomain.CurrentDomain.BaseDirectory

        Directory.CreateDirectory(mstrFolder)
        ' The program reads these from the current folder, which is set below.
        File.Copy(Path.Combine(strBase, "stubs", "servers.lst"), Path.Combine(mstrFolder, "servers.lst"))
        File.Copy(Path.Combine(strBase, "TestRegistrars.xml"), Path.Combine(mstrFolder, "Registrars.xml"))
        Environment.CurrentDirectory = mstrFolder

        ' Started before the thread, so connections queue even before Serve runs.
        mListener.Start()
        Dim stubThread As New Threading.Thread(Sub() WhoisStub.WhoisStub.Serve(mListener, Path.Combine(strBase, "stubs", "registry.txt")))
        ' A background thread won't keep the process alive; stopping the listener ends Serve's
        ' accept loop.
        stubThread.IsBackground = True
        stubThread.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mListener.Stop()
        Environment.CurrentDirectory = mstrOldFolder
        Directory.Delete(mstrFolder, True)
    End Sub
End Class

''' <summary>
''' xUnit creates one WhoisFixture for this collection, shares it across its classes and disposes it
''' afterwards.
''' </summary>
<CollectionDefinition("Whois")>
Public Class WhoisCollection
    Implements ICollectionFixture(Of WhoisFixture)
End Class
