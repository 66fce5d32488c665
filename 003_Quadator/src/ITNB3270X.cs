namespace Quadator
{
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Definición de la interfaz del control RENVINIA3270X
    /// </summary>
    [ComImport()]
    [Guid("51A47C73-E11C-4168-84FE-6B9244817C4E")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITNB3270X : Quadator.IRenviniaXCom
    {
        
        /// <summary>
        /// Conectarse al host
        /// </summary>
        [DispId(1)]
        void Connect();
        
        /// <summary>
        /// Desconectarse del host
        /// </summary>
        [DispId(2)]
        void Disconnect();
        
        /// <summary>
        /// Verificar conexión con el host
        /// </summary>
        [DispId(13)]
        bool IsConnected();
        
        /// <summary>
        /// The text is passed as a BSTR to the host session; DispIds are not sequential and must
        /// stay as declared.
        /// </summary>
        [DispId(4)]
        void SendKeys([In()] [MarshalAs(UnmanagedType.BStr)] string DataString);
        
        /// <summary>
        /// Enviar una tecla a la pantalla del host
        /// </summary>
        [DispId(3)]
        void SendAid([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        /// <summary>
        /// Obtener Handle de la ventana de trabajo
        /// </summary>
        [DispId(16)]
        int GetControlHandle();
        
        /// <summary>
        /// Establecer Handle de la ventana de trabajo
        /// </summary>
        [DispId(202)]
        void SetControlHandle([In()] int Value);
        
        /// <summary>
        /// Averiguar tipo de terminal
        /// </summary>
        [DispId(115)]
        bool ClassNameIs([In()] [MarshalAs(UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// Mostrar acerca de
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(-552)]
        void AboutBox();
        
        /// <summary>
        /// A HandleParent of 0 is the default when the caller supplies no parent window.
        /// </summary>
        [DispId(119)]
        void ShowEditor([In()] int HandleParent = ((int)(0)));
        
        /// <summary>
        /// Hidden from the type library browser; ApplyChanges chooses whether edits made in the
        /// settings editor are kept.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(124)]
        void CloseEditor([In()] bool ApplyChanges);
        
        /// <summary>
        /// Hidden page hooks that take a scripting context as an IUnknown passed by reference in
        /// both directions.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(126)]
        void OnStartPage([In()] [Out()] [MarshalAs(UnmanagedType.IUnknown)] ref object myScriptingContext);
        
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(34)]
        void OnEndPage();
        
        /// <summary>
        /// Only the version and host are required; the port defaults to 1080 and the user and
        /// password default to empty strings.
        /// </summary>
        [DispId(18)]
        void SetSocksInfo([In()] int iVersion, [In()] [MarshalAs(UnmanagedType.BStr)] string sHost, [In()] int iPort = 1080, [In()] [MarshalAs(UnmanagedType.BStr)] string sUserId = "", [In()] [MarshalAs(UnmanagedType.BStr)] string sPassword = "");
        
        /// <summary>
        /// Returns the control wrapped as a VARIANT for late-bound callers.
        /// </summary>
        [DispId(19)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object AsVariant();
        
        /// <summary>
        /// Obtener la fila puede además obtener atributo o mapa EAB
        /// </summary>
        [DispId(302)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetScreenRowEx([In()] int Index, bool Attr = true, bool Eab = true);
        
        /// <summary>
        /// Obtiene el texto de la pantalla (EAB + ATTR)
        /// </summary>
        [DispId(303)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetScreenText(int StartPos = ((int)(0)), int EndPos = ((int)(0)), bool Attr = true, bool Eab = true);
        
        /// <summary>
        /// Enviar un texto a una posición de la pantalla
        /// </summary>
        [DispId(304)]
        void PutData([In()] int Row, [In()] int Col, [In()] [MarshalAs(UnmanagedType.BStr)] string Data);
        
        /// <summary>
        /// Leer texto de la pantalla por Fila y columna
        /// </summary>
        [DispId(305)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetData([In()] int Row, [In()] int Col, [In()] int Len);
            
        [DispId(10)]
        string Host { get; set; }
        
        [DispId(106)]
        int Port { get; set; }
        
        [DispId(8)]
        TNBXFields HostFields { get; }
        
        [DispId(9)]
        TNBXFields EditFields { get; }
        
        [DispId(11)]
        string ConnectionName { get; set; }
        
        /// <summary>
        /// Takes the profiles control that keeps the named connections.
        /// </summary>
        [DispId(120)]
        object ProfilesControl { set; }
        
        [DispId(121)]
        string SubKey { get; set; }
        
        [DispId(122)]
        string LastErrMsg { get; }
        
        /// <summary>
        /// Text of one screen row, counted from 1.
        /// </summary>
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_ScreenRow([In()] int Index);
    }
}
