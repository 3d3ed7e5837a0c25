''' <summary>
''' <para>psAsIs.</para>
''' <para>psAddSR.</para>
''' <para>psFEOnly.</para>
''' <para>psFESR.</para>
''' <para>psGLOnly.</para>
''' <para>psGLSR.</para>
''' <para>psAsIsFEGeo.</para>
''' <para>psAaIsGLGeo.</para>
''' <para>psRepFEGeo.</para>
''' <para>psRepGLGeo.</para>
''' <para>psFullFE.</para>
''' <para>psFullGL.</para>
''' </summary>
Public Enum FEGLPlaceStyles
    ''' <summary>
    ''' No values are assigned, so members count from 0 in order, with psAsIs = 0 and psFullGL = 11.
    ''' Reordering or inserting members changes the number behind each name.
    ''' </summary>
    psAsIs      ' The place string is as entered in the FE database
    psAddSR     ' The seismic region is added to the name to create a unique entry
    psFEOnly    ' Returns Simple geOARea name.  Translates the name to the GL OA convention
    psFESR      ' Combines name and SR. Translates the name to the GL OA convention.
    psGLOnly    ' Gives GL SOA names as entered in the GL database (Remove NON AA names)
    psGLSR      ' Returns SOAA names with ' NON AA|SR #' at the end.
    psAsIsFEGeo
    psAaIsGLGeo
    psRepFEGeo  ' Replace with the FE geoarea
    psRepGLGeo  ' Replace with the GL geoarea
    psFullFE    ' Full place name from the GL Names
    psFullGL

End Enum
