/*
 * Wraps the native mpusbapi.dll USB calls as instance methods, converting C# ints to the unsigned
 * and pointer types the DLL takes. The device handle travels as an int. MPUSBOpen casts the
 * returned pointer to int, and MPUSBClose, MPUSBWrite and MPUSBRead cast it back, so a handle from
 * MPUSBOpen is passed to the others. Write and Read move data through a stack buffer of the
 * requested size.
 */
using System;
using System.Runtime.InteropServices;


namespace V15_LibreriaDispositivosC
{
    public class clsDispositivoUSBDRVManejo
    {
        [DllImport("mpusbapi.dll")]
        static extern UInt32 _MPUSBGetDLLVersion();

        [DllImport("mpusbapi.dll")]
        static extern UInt32 _MPUSBGetDeviceCount(string pVID_PID);

        [DllImport("mpusbapi.dll", CharSet = CharSet.Ansi)]
        static extern System.IntPtr _MPUSBOpen(uint instance, string pVID_PID, string pEP, uint dwDir, uint dwReserved);
        
        [DllImport("mpusbapi.dll")]
        static extern bool _MPUSBClose(System.IntPtr handle);

        [DllImport("mpusbapi.dll")]
        static extern unsafe UInt32 _MPUSBWrite(System.IntPtr handle, void* pData, UInt32 dwLen, UInt32* pLength, UInt32 dwMilliseconds);

        [DllImport("mpusbapi.dll")]
        static extern unsafe UInt32 _MPUSBRead(System.IntPtr handle, void* pData, UInt32 dwLen, UInt32* pLength, UInt32 dwMilliseconds);

        [DllImport("mpusbapi.dll")]
        static extern unsafe UInt32 _MPUSBReadInt(System.IntPtr handle, UInt32 dwLen, UInt32* pLength, UInt32 dwMilliseconds);
        
        public clsDispositivoUSBDRVManejo()
        {
        }

        public int MPUSBGetDLLVersion()
        {
            return (int)_MPUSBGetDLLVersion();
        }

        public int MPUSBGetDeviceCount(string pVID_PID)
        {
            return (int)_MPUSBGetDeviceCount(pVID_PID);
        }

        public unsafe int MPUSBOpen(int instance, string pVID_PID, string pEP, int dwDir, int dwReserved)
        {
            return (int)_MPUSBOpen((uint)instance, pVID_PID, pEP, (uint)dwDir, (uint)dwReserved);
        }

        public unsafe bool MPUSBClose(int handle)
        {
           
            return _MPUSBClose((System.IntPtr)handle);
        }

        public unsafe int MPUSBWrite(int intHandle, byte[] btyDatos, int intTamanoBuffer, int intEsperaMilisegundos)
        {


            int i;
            // The stack buffer holds exactly intTamanoBuffer bytes, so btyDatos must have at least
            // that many elements or the copy loop throws IndexOutOfRangeException.
            byte* btyDatoUnMoviendo = stackalloc byte[(int)intTamanoBuffer];
            for (i = 0; i < intTamanoBuffer; i++)
            {
                btyDatoUnMoviendo[i] = btyDatos[i];
            }

            int intBytesEscritos;
            uint dwPipeStatus;

            // The address of the int byte counter is reinterpreted as uint* so the DLL can fill in
            // how many bytes it sent.
            dwPipeStatus = _MPUSBWrite((System.IntPtr)intHandle, btyDatoUnMoviendo, (uint)intTamanoBuffer, (uint*)&intBytesEscritos, (uint)intEsperaMilisegundos);
            // A short transfer replaces the DLL status with 0. For example, asking for 64 bytes
            // and sending 60 returns 0 whatever the DLL reported.
            if (intBytesEscritos != intTamanoBuffer) dwPipeStatus = 0;
            return (int)dwPipeStatus;
        }

        public unsafe int MPUSBRead(int intHandle, byte[] btyDatos, int intTamanoBuffer, int intEsperaMilisegundos)
        {

            int i;
             byte* btyDatoUnMoviendo = stackalloc byte[(int)intTamanoBuffer];
            int intBytesLeidos;
            uint dwPipeStatus;

            dwPipeStatus = _MPUSBRead((System.IntPtr)intHandle, btyDatoUnMoviendo, (uint)intTamanoBuffer, (uint*)&intBytesLeidos, (uint)intEsperaMilisegundos);
            // A short read returns 0 at once and leaves btyDatos untouched.
            if (intBytesLeidos != intTamanoBuffer)
            {
                return 0;
            }
            else
            {
            
            // Any status other than 1 is returned as is, without copying into btyDatos. Only
            // status 1 with a full byte count copies the data out.
            if (!(1==dwPipeStatus)) return (int)dwPipeStatus;

            else
            {
            for (i = 0; i < intTamanoBuffer; i++)
            {
                btyDatos[i] = btyDatoUnMoviendo[i];
            }
                return (int)dwPipeStatus;
            }
            }
           
        }
    }
}
