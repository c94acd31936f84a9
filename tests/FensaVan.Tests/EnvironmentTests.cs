using Xunit;

namespace FensaVan.Tests
{
    public class EnvironmentTests
    {
        [Fact]
        public void DefaultUpdatePathFollowsTheInstallEnvironment()
        {
            System.Environment.SetEnvironmentVariable(Environment.BUSINESS_ZALMERO_INSTALL_ENV, null);
            Assert.Equal(Environment.BUSINESS_UPDATES_PATH_PROD, Environment.GetBusinessUpdatesXMLPath(true));
            System.Environment.SetEnvironmentVariable(Environment.BUSINESS_ZALMERO_INSTALL_ENV, "STAGING");
            try { Assert.Equal(Environment.BUSINESS_UPDATES_PATH_STAGING, Environment.GetBusinessUpdatesXMLPath(true)); }
            finally { System.Environment.SetEnvironmentVariable(Environment.BUSINESS_ZALMERO_INSTALL_ENV, null); }
        }
    }
}
