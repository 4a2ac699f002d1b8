/*
 * Builds a hardware-based identifier string for the machine or for one removable drive, and
 * reports a drive's type and the Windows edition, version and bitness. GetDeviceID is the entry
 * point for the identifier. Given the drive type "Removable" (the text GetDiskType produces), it
 * returns the USB serial fragment of that drive. Otherwise it joins the CPU string from the native
 * cpuInfo export, the first physical-media serial and the baseboard text. Each hardware query
 * swallows its exceptions, falls back to a fixed "No ... Information Available" text and
 * upper-cases its result. The OS helpers read Environment.OSVersion or HKEY_LOCAL_MACHINE and
 * share no state.
 */
using System;
using System.Linq;
using System.Management;
using System.IO;
using System.Runtime.InteropServices;
namespace MelveTix
{
    public class CSNOFunction
    {
        /// <summary>
        /// Native export whose string return is marshalled by the runtime; cpuInfoID wraps the call
        /// so a missing library or entry point is caught instead of propagating.
        /// </summary>
        [DllImport("DoDoC.dll")]
        private static extern string cpuInfo();
        /// <summary>
        /// The drive type is compared case-sensitively with "Removable", so any other value,
        /// including an empty string, takes the machine-identifier path.
        /// </summary>
        public string GetDeviceID(string CurrentDriverType_Str, string CurrentDriver_Str)
        {
            string ReturnStr = "1234567890";

            //判斷是否為隨身碟
            if (CurrentDriverType_Str == "Removable") {
                ReturnStr= GetSUBDiskID(CurrentDriver_Str);
            } else {
                // The three parts are joined with no separators in the order CPU, disk, board, so
                // reordering them changes the identifier produced for the same hardware.
                ReturnStr = cpuInfoID() + GetHardDiskID() + GetMainBoardID();
            }
            return ReturnStr;
        }
        /// <summary>
        /// Method to get the serial number of USB disk drive.
        /// </summary>
        /// <param name="DriveLetter">Drive Letter for which you to retrive USB serial number. E.g. I, F etc</param>
        /// <returns>String containing serial number or message, in upper case.</returns>
        public string GetSUBDiskID(string DriveLetter)
        {
            //Declarations
            string MyDriveLetter;
            ManagementObject MyWin32USBDisk;
            // Returned, upper-cased, when the drive has no related partition or disk, or when any
            // step below throws.
            string MyReturnString = "No USB Disk Information Available";
            string MyPnPDeviceID;
            string[] MyArray;

            try
            {
                //Append a colon if the argument lacks one.
                if (!DriveLetter.Contains(":"))
                {
                    // For example "F" becomes "F:", while "F:\" already has the colon and keeps
                    // its backslash until TrimEnd strips it on the next statement.
                    DriveLetter = DriveLetter + ":";
                }

                //Win32_LogicalDisk will provide drive caption [Drive Letter] not Win32_DiskDrive.

                MyWin32USBDisk = new ManagementObject("Win32_LogicalDisk.DeviceID='" + DriveLetter.TrimEnd(@"\".ToCharArray()) + "'");

                //We will be interested in Win32_DiskPartition

                //Win32_LogicalDisk will provide reference for Win32_DiskPartition

                foreach (ManagementObject MySatisfiedItem1 in MyWin32USBDisk.GetRelated("Win32_DiskPartition"))
                {

                    //We will be interested in Win32_DiskDrive

                    //Win32_DiskPartition (MySatisfiedItem1) will provide reference for Win32_DiskDrive.

                    foreach (ManagementObject MySatisfiedItem2 in MySatisfiedItem1.GetRelated("Win32_DiskDrive"))
                    {

                        MyPnPDeviceID = MySatisfiedItem2["PnPDeviceID"].ToString();

                        // The exception is swallowed by the empty catch, so a non-USB drive yields
                        // the fallback message rather than an error.
                        if (!MyPnPDeviceID.StartsWith("USBSTOR"))
                        {
                            throw new System.ApplicationException(DriveLetter + " doesn't appear to be USB Device");

                        }

                        else
                        {
                            // Splits on both backslash and ampersand and keeps the second-to-last
                            // piece; for "USBSTOR\DISK&VEN_A&PROD_B\SER123&0" the pieces end
                            // "SER123", "0", giving "SER123". An ID that splits into fewer than
                            // two pieces throws, and the catch leaves the fallback.
                            MyArray = MyPnPDeviceID.Split("\\&".ToCharArray());
                            MyReturnString = MyArray[MyArray.Length - 2];

                        }
                    }

                }

            }

            catch

            {
            }

            finally
            {

                // Runs whether or not the try block threw, so both the serial and the fallback
                // message come back upper-case.
                MyReturnString = MyReturnString.ToUpper();

            }

            return MyReturnString;

        }

        #region 硬體資訊
        public string cpuInfoID()
        {
            string ReturnStr = "No CPU Information Available";
            try
            {
                // If the native call throws, ReturnStr keeps its fallback text.
                ReturnStr = cpuInfo();
            }
            catch
            {
            }
            finally
            {
                ReturnStr = ReturnStr.ToUpper();
            }

            return ReturnStr;
        }

        public string GetHardDiskID()
        {
            string ReturnStr = "No Hard Disk Information Available";

            try
            {
                // Only the first Win32_PhysicalMedia instance is used, because the loop breaks
                // after one. A null SerialNumber makes ToString throw, and the catch restores the
                // fallback.
                ManagementClass mc = new ManagementClass("Win32_PhysicalMedia");
                ManagementObjectCollection moc = mc.GetInstances();
                foreach (ManagementObject mo in moc)
                {
                    ReturnStr = mo.Properties["SerialNumber"].Value.ToString();
                    break;
                }
            }
            catch
            {
                ReturnStr = "No Hard Disk Information Available";
                ReturnStr = ReturnStr.ToUpper();
            }
            finally
            {
                ReturnStr = ReturnStr.ToUpper();
            }
            return ReturnStr;
        }

        public string GetMainBoardID()
        {
            string ReturnStr = "No Main Board Information Available";

            try
            {
                SelectQuery query = new SelectQuery("Select * from Win32_BaseBoard");
                ManagementObjectSearcher mos = new ManagementObjectSearcher(query);
                ManagementObjectCollection.ManagementObjectEnumerator e1 = mos.Get().GetEnumerator();
                // The result of MoveNext is not checked. Any exception in reading the first
                // baseboard row or its properties, such as a null value, falls into the catch.
                e1.MoveNext();
                ManagementBaseObject b1 = e1.Current;
                // Manufacturer, serial and product are concatenated without separators before the
                // finally block upper-cases them.
                ReturnStr = b1.GetPropertyValue("Manufacturer").ToString() + b1.GetPropertyValue("SerialNumber").ToString() + b1.GetPropertyValue("Product").ToString();
            }
            catch
            {
                ReturnStr = "No Main Board Information Available";
                ReturnStr = ReturnStr.ToUpper();
            }
            finally
            {
                ReturnStr = ReturnStr.ToUpper();
            }

            return ReturnStr;
        }
        #endregion


        /// <summary>
        /// 取得硬碟類型，是內接、外接、網路、光碟機
        /// </summary>
        /// <param name="drive_str"></param>
        /// <returns></returns>
        public string GetDiskType(string drive_str)
        {
            string ReturnStr = null;
            ReturnStr = "";
            foreach (DriveInfo d in DriveInfo.GetDrives())
            {
                // Compares only the first character of names such as "C:\", case-sensitively: "C"
                // matches, but "c" or "C:" does not. The result is then the DriveType name, such
                // as "Fixed", "Removable", "Network" or "CDRom", and it stays empty when no drive
                // matches.
                if (drive_str == d.Name.Substring(0, 1))
                {
                    ReturnStr = d.DriveType.ToString();
                }
            }
            return ReturnStr;
        }

        /// <summary>
        /// windows版本號碼
        /// </summary>
        public string GetEditionIDStr(UInt16 OSVersion_UInt16)
        {
            string ReturnStr = "";
            Microsoft.Win32.RegistryKey rid;

            // Opened read-only. The EditionID value is returned as text, or as an empty string
            // when the value is absent.
            rid = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(@"SOFTWARE\Microsoft\Windows NT\CurrentVersion", false);

            if (rid.GetValue("EditionID") != null)
            {
                ReturnStr = rid.GetValue("EditionID").ToString();
            }
            else
            {
                ReturnStr = "";
            }
            rid.Close();

            return ReturnStr;
        }

        /// <summary>
        /// 取得作業系統的版本
        /// </summary>
        public void GetOSVersion(string OSFullName_Str, out string WinVersion_String, out UInt16 OSVersion_UInt16)
        {
            // These defaults are what the caller gets when the platform or a Win32Windows minor
            // version matches no case below.
            WinVersion_String = "";
            OSVersion_UInt16 = 0;

            //<OSVersion,OSName>
            //2300,Windows NT 3.51
            //2400,Windows NT 4.0
            //2500,Windows 2000
            //2501,Windows XP Professional
            //2502,Windows 2003
            //2600,Windows Vista
            //2601,Windows 7
            OperatingSystem OSI = Environment.OSVersion;
            // The codes group families by their leading digits: 14xx for the Windows 95 line and
            // 23xx–26xx for NT. For example, NT 5.1 gives "Windows XP Professional" and 2501.
            switch (OSI.Platform)
            {
                case PlatformID.Win32Windows:  //Windows 95, Windows 98, Windows 98 Second Edition, or Windows Me
                    switch (OSI.Version.Minor)
                    {
                        case 0: WinVersion_String = "Windows 95"; OSVersion_UInt16 = 1400; break;
                        case 10:
                            // Only the low 16 bits of the build number are compared. Both 98
                            // editions share code 1410 and differ only in the name.
                            if ((OSI.Version.Build & 0xFFFF) == 2222) //Windows 98 Second Edition: build 2222 in the low word (Windows 98 is 1998)
                            {
                                WinVersion_String = "Windows 98 Second Edition";
                                OSVersion_UInt16 = 1410;
                            }
                            else //Windows 98
                            {
                                WinVersion_String = "Windows 98";
                                OSVersion_UInt16 = 1410;

                            }
                            break;
                        case 90: WinVersion_String = "Windows ME"; OSVersion_UInt16 = 1490; break;
                    }
                    break;
                case PlatformID.Win32NT:
                    switch (OSI.Version.Major)
                    {
                        case 3: WinVersion_String = "Windows NT 3.51"; OSVersion_UInt16 = 2300; break;
                        case 4: WinVersion_String = "Windows NT 4.0"; OSVersion_UInt16 = 2400; break;
                        case 5:
                            switch (OSI.Version.Minor)
                            {
                                case 0: WinVersion_String = "Windows 2000"; OSVersion_UInt16 = 2500; break;
                                case 1:
                                    WinVersion_String = "Windows XP Professional";
                                    // Case-sensitive substring tests on the caller's full name.
                                    // Starter is tested last, so it wins when both words appear.
                                    if (OSFullName_Str.IndexOf("Home") > -1)
                                    {
                                        WinVersion_String = "Windows XP Home Edition";
                                    }
                                    if (OSFullName_Str.IndexOf("Starter") > -1)
                                    {
                                        WinVersion_String = "Windows XP Starter Edition";
                                    }
                                    OSVersion_UInt16 = 2501;
                                    break;
                                case 2:
                                    // Version 5.2 is shared, so the caller-supplied full name
                                    // decides between the XP label and the 2003 label, both with
                                    // code 2502.
                                    if (OSFullName_Str.IndexOf("Windows XP") > -1)
                                    {
                                        WinVersion_String = "Windows XP";
                                    }
                                    else
                                    {
                                        WinVersion_String = "Windows 2003";
                                    }
                                    OSVersion_UInt16 = 2502; break;
                                // Any other 5.x minor is reported the same way as 5.1.
                                default:
                                    WinVersion_String = "Windows XP Professional";
                                    if (OSFullName_Str.IndexOf("Home") > -1)
                                    {
                                        WinVersion_String = "Windows XP Home Edition";
                                    }
                                    if (OSFullName_Str.IndexOf("Starter") > -1)
                                    {
                                        WinVersion_String = "Windows XP Starter Edition";
                                    }
                                    OSVersion_UInt16 = 2501; break;
                            }
                            break;
                        case 6:
                            switch (OSI.Version.Minor)
                            {

                                case 0: WinVersion_String = "Windows Vista"; OSVersion_UInt16 = 2600; break;
                                case 1: WinVersion_String = "Windows 7"; OSVersion_UInt16 = 2601; break;
                                // Any 6.x minor above 1 is reported as Windows 7.
                                default: WinVersion_String = "Windows 7"; OSVersion_UInt16 = 2601; break;
                            }
                            break;
                        // Any NT major version above 6 is also reported as Windows 7 with code
                        // 2601.
                        default: WinVersion_String = "Windows 7"; OSVersion_UInt16 = 2601; break;
                    }
                    break;
                default: break;
            }
        }

        /// <summary>
        /// 取得作業系統的位元數
        /// </summary>
        /// <returns>
        /// 32:32bit ; 64:64bit
        /// </returns>
        public UInt16 GetMaxAddressLength()
        {
            Microsoft.Win32.RegistryKey rid2;
            UInt16 i = 0;
            i = 64;

            // The presence of the Wow6432Node key is taken to mean a 64-bit OS. If OpenSubKey
            // returns null, the result is 32. An opened key is closed so its handle is not held.
            rid2 = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(@"Software\Wow6432Node\Microsoft\Windows", false);
            if (rid2 == null)
            {
                i = 32;
            }
            else
            {
                i = 64;
                rid2.Close();
            }
            return i;
        }
    }
}
