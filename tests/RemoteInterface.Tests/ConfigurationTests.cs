/*
 * Publishes Configuration as a singleton remoting object on an IPC server channel inside a second
 * AppDomain, then fetches a proxy from the test's own domain. Calls through that proxy are checked
 * to return the hosting domain's name.
 */
using System;
using System.Collections;
using System.Runtime.Remoting;
using System.Runtime.Remoting.Channels;
using System.Runtime.Remoting.Channels.Ipc;
using RemoteInterface;
using Xunit;

public class ConfigurationTests
{
    // Publishes Configuration in its own domain the way 003's StartRemoteService does.
    public class Host : MarshalByRefObject
    {
        public void Start(string portName)
        {
            // portName names the IPC endpoint that the client URI later uses; exclusiveAddressUse
            // set to false lets other users open the same port.
            var ht = new Hashtable { { "portName", portName }, { "exclusiveAddressUse", false } };
            ChannelServices.RegisterChannel(new IpcServerChannel(ht, null), false);
            RemotingConfiguration.RegisterWellKnownServiceType(typeof(Configuration), "ConfigurationRemoteInterfaceURI", WellKnownObjectMode.Singleton);
        }
    }

    [Fact]
    public void CallsThroughTheProxyRunInTheHostingDomain()
    {
        // Reusing the current setup information lets the new domain load the test assembly that
        // defines Host.
        var domain = AppDomain.CreateDomain("ProgrammerSicurezzaHost", null, AppDomain.CurrentDomain.SetupInformation);
        try
        {
            var host = (Host)domain.CreateInstanceAndUnwrap(typeof(Host).Assembly.FullName, typeof(Host).FullName);
            // A new GUID suffix keeps the port name unique across runs.
            var port = "RemoteProgrammerSicurezza" + Guid.NewGuid().ToString("N");
            host.Start(port);

            var cfg = (Configuration)Activator.GetObject(typeof(Configuration), "ipc://" + port + "/ConfigurationRemoteInterfaceURI");
            Assert.True(RemotingServices.IsTransparentProxy(cfg));
            // The expected value is the friendly name given to the new domain, showing the call
            // executed there and not in the test's domain.
            Assert.Equal("ProgrammerSicurezzaHost", cfg.GetParentApplication());
            Assert.Equal("ProgrammerSicurezzaHost", cfg.GetTypeOfSystemFromIPAddress("127.0.0.1"));
        }
        finally
        {
            // Unloading in finally tears down the domain, and the channel registered in it, even
            // when an assertion fails.
            AppDomain.Unload(domain);
        }
    }
}
