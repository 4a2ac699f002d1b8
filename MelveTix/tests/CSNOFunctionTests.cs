// Tests of MelveTix.CSNOFunction run under Mono on Linux. The registry answers come from
// stubs/registry (MONO_REGISTRY_PATH must point there); WMI is not available under Mono, so
// the hardware queries take CSNOFunction's own fallback texts.
using MelveTix;
using Xunit;

public class CSNOFunctionTests
{
    const string NoDisk = "NO HARD DISK INFORMATION AVAILABLE";
    const string NoBoard = "NO MAIN BOARD INFORMATION AVAILABLE";
    readonly CSNOFunction f = new CSNOFunction();

    [Fact]
    public void DiskTypeOfTheRootDriveIsFixed()
    {
        Assert.Equal("Fixed", f.GetDiskType("/"));
    }

    [Fact]
    public void DiskTypeOfADriveThatIsNotThereIsEmpty()
    {
        Assert.Equal("", f.GetDiskType("Q"));
    }

    [Fact]
    public void OsVersionIsUnknownOffWindows()
    {
        f.GetOSVersion("Microsoft Windows 10 Pro", out string name, out ushort version);
        Assert.Equal("", name);
        Assert.Equal(0, version);
    }

    [Fact]
    public void EditionComesFromTheRegistry()
    {
        Assert.Equal("Professional", f.GetEditionIDStr(0));
    }

    [Fact]
    public void Wow6432NodeKeyMeans64Bit()
    {
        Assert.Equal(64, f.GetMaxAddressLength());
    }

    [Fact]
    public void RemovableDriveIdFallsBackWithoutWmi()
    {
        Assert.Equal("NO USB DISK INFORMATION AVAILABLE", f.GetDeviceID("Removable", "E"));
    }

    // Only the exact text "Removable" selects the USB path; every other drive type gives
    // the processor, disk and board identity.
    [Theory]
    [InlineData("Fixed")]
    [InlineData("Network")]
    [InlineData("removable")]
    [InlineData("")]
    public void OtherDriveTypesGiveTheMachineId(string driveType)
    {
        string id = f.GetDeviceID(driveType, "C");
        string cpu = f.cpuInfoID();
        Assert.NotEqual("NO CPU INFORMATION AVAILABLE", cpu);
        Assert.Equal(cpu + NoDisk + NoBoard, id);
    }
}
