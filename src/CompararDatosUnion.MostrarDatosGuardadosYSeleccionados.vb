' Shows a weld joint's stored record and a selected record side by side so they can be compared,
' then adds the joint's isometric details. The first table fills one set of text boxes and also
' sets the shared fields id_union and id_produccion_iso. The second table fills a parallel set of
' boxes. The id_union taken from the first table is then passed to datos_union, whose rows fill
' the remaining detail boxes.
Imports MySql.Data.MySqlClient
Imports DGVAutoFilter_adaptability_v6.com.DataGridViewAutoFilter
Partial Public Class CompararDatosUnion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both tables are expected to hold one row each; with more rows, each loop overwrites the same
    ''' boxes, so the last row wins (two rows with cod_union A then B show B). Nothing is returned
    ''' explicitly.
    ''' </summary>
    Function actualizar_union_bbdd_datos_seleccionados(dt As DataTable, dt1 As DataTable)

        For Each row In dt.Rows
            ' IIf evaluates both arguments, so each column must exist even when its value is
            ' DBNull. DBNull becomes an empty string so the box is cleared rather than keeping
            ' text from an earlier call.
            TextBox2.Text = IIf(IsDBNull(row.Item("cod_union")), "", row.Item("cod_union"))
            TextBox3.Text = IIf(IsDBNull(row.Item("tubero1")), "", row.Item("tubero1"))
            TextBox4.Text = IIf(IsDBNull(row.Item("tubero2")), "", row.Item("tubero2"))
            TextBox5.Text = IIf(IsDBNull(row.Item("soldador1")), "", row.Item("soldador1"))
            TextBox6.Text = IIf(IsDBNull(row.Item("soldador2")), "", row.Item("soldador2"))
            TextBox7.Text = IIf(IsDBNull(row.Item("material1")), "", row.Item("material1"))
            TextBox8.Text = IIf(IsDBNull(row.Item("material2")), "", row.Item("material2"))
            TextBox9.Text = IIf(IsDBNull(row.Item("material_aporte")), "", row.Item("material_aporte"))
            TextBox10.Text = IIf(IsDBNull(row.Item("material_aporte")), "", row.Item("material_aporte"))
            TextBox11.Text = IIf(IsDBNull(row.Item("id_wps")), "", row.Item("id_wps"))
            TextBox36.Text = IIf(IsDBNull(row.Item("orden_fabricacion")), "", row.Item("orden_fabricacion"))
            TextBox1.Text = IIf(IsDBNull(row.Item("id_union")), "", row.Item("id_union"))
            TextBox12.Text = IIf(IsDBNull(row.Item("id_tubero1")), "", row.Item("id_tubero1"))
            TextBox13.Text = IIf(IsDBNull(row.Item("id_tubero2")), "", row.Item("id_tubero2"))
            TextBox14.Text = IIf(IsDBNull(row.Item("id_material1")), "", row.Item("id_material1"))
            TextBox15.Text = IIf(IsDBNull(row.Item("id_soldador1")), "", row.Item("id_soldador1"))
            TextBox16.Text = IIf(IsDBNull(row.Item("id_soldador2")), "", row.Item("id_soldador2"))
            TextBox17.Text = IIf(IsDBNull(row.Item("id_material2")), "", row.Item("id_material2"))
            ' id_union is set only inside this loop. If dt is empty, it keeps its value from a
            ' previous call, and datos_union below is then queried with that old id.
            id_union = IIf(IsDBNull(row.Item("id_union")), "", row.Item("id_union"))
            ' id_produccion_iso is not read here, but it is set from the same row as id_union so
            ' the two stay paired for other code in the class.
            id_produccion_iso = IIf(IsDBNull(row.Item("id_produccion_iso")), "", row.Item("id_produccion_iso"))
        Next

        ' The second table fills the comparison boxes with the same columns as the first, except
        ' cod_union and id_union, which come only from the first table.
        For Each row In dt1.Rows
            TextBox19.Text = IIf(IsDBNull(row.Item("tubero1")), "", row.Item("tubero1"))
            TextBox20.Text = IIf(IsDBNull(row.Item("tubero2")), "", row.Item("tubero2"))
            TextBox21.Text = IIf(IsDBNull(row.Item("soldador1")), "", row.Item("soldador1"))
            TextBox22.Text = IIf(IsDBNull(row.Item("soldador2")), "", row.Item("soldador2"))
            TextBox23.Text = IIf(IsDBNull(row.Item("material1")), "", row.Item("material1"))
            TextBox24.Text = IIf(IsDBNull(row.Item("material2")), "", row.Item("material2"))
            TextBox32.Text = IIf(IsDBNull(row.Item("material_aporte")), "", row.Item("material_aporte"))
            TextBox33.Text = IIf(IsDBNull(row.Item("material_aporte")), "", row.Item("material_aporte"))
            TextBox34.Text = IIf(IsDBNull(row.Item("id_wps")), "", row.Item("id_wps"))
            TextBox47.Text = IIf(IsDBNull(row.Item("orden_fabricacion")), "", row.Item("orden_fabricacion"))
            TextBox26.Text = IIf(IsDBNull(row.Item("id_tubero1")), "", row.Item("id_tubero1"))
            TextBox27.Text = IIf(IsDBNull(row.Item("id_tubero2")), "", row.Item("id_tubero2"))
            TextBox28.Text = IIf(IsDBNull(row.Item("id_material1")), "", row.Item("id_material1"))
            TextBox29.Text = IIf(IsDBNull(row.Item("id_soldador1")), "", row.Item("id_soldador1"))
            TextBox30.Text = IIf(IsDBNull(row.Item("id_soldador2")), "", row.Item("id_soldador2"))
            TextBox31.Text = IIf(IsDBNull(row.Item("id_material2")), "", row.Item("id_material2"))

        Next

        ' Must run after the first loop, because it depends on the id_union that loop sets.
        Dim dt3 As DataTable = datos_union(id_union)

        ' Only the last row returned by datos_union stays visible; with no rows, these boxes keep
        ' their previous text.
        For Each row2 In dt3.Rows
            TextBox35.Text = IIf(IsDBNull(row2.Item("cod_isometrico")), "", row2.Item("cod_isometrico"))
            TextBox37.Text = IIf(IsDBNull(row2.Item("diametro_pulgadas")), "", row2.Item("diametro_pulgadas"))
            TextBox38.Text = IIf(IsDBNull(row2.Item("zona_trabajo")), "", row2.Item("zona_trabajo"))
            TextBox39.Text = IIf(IsDBNull(row2.Item("schedule")), "", row2.Item("schedule"))
            TextBox40.Text = IIf(IsDBNull(row2.Item("spool")), "", row2.Item("spool"))
            TextBox41.Text = IIf(IsDBNull(row2.Item("pulgadas_equivalentes")), "", row2.Item("pulgadas_equivalentes"))
            TextBox42.Text = IIf(IsDBNull(row2.Item("tie_in")), "", row2.Item("tie_in"))
            TextBox43.Text = IIf(IsDBNull(row2.Item("rating")), "", row2.Item("rating"))
            TextBox45.Text = IIf(IsDBNull(row2.Item("numero_circuito")), "", row2.Item("numero_circuito"))
            TextBox18.Text = IIf(IsDBNull(row2.Item("tipo_union")), "", row2.Item("tipo_union"))
        Next
    End Function
End Class
