<?php
// SynoNor-Verbindungsskript (Shopware 5.0): erzeugt die Thumbnails von media/image/<subfolder><filename> in den Größen
// w/h, w1/h1 … w9/h9 mit Qualität q nach media/image/thumbnail/<Name>_<w>x<h>[@2x].<destext>; highden=1: doppelte
// Größe mit @2x; format=jpeg/png: Bildformat; maxdiag=1: jede Datei wird gemeldet. Antwort endet mit "success".
$shopRoot = dirname(dirname(dirname(dirname(__DIR__))));
$datei = basename($_GET['filename']);
$unterordner = trim(str_replace('..', '', (string)$_GET['subfolder']), '/');
$unterordner = $unterordner === '' ? '' : $unterordner . '/';
$bild = @imagecreatefromstring((string)@file_get_contents($shopRoot . '/media/image/' . $unterordner . $datei));
if ($bild === false) {
    die('Bild nicht lesbar: ' . $unterordner . $datei);
}
$endung = preg_replace('/[^a-z]/', '', strtolower($_GET['destext']));
$format = isset($_GET['format']) ? $_GET['format'] : ($endung === 'jpg' ? 'jpeg' : $endung);
$qualitaet = isset($_GET['q']) ? (int)$_GET['q'] : 90;
$hd = !empty($_GET['highden']);
$meldung = '';
for ($i = 0; $i < 10; $i++) {
    $n = $i === 0 ? '' : (string)$i;
    if (!isset($_GET['w' . $n], $_GET['h' . $n])) {
        break;
    }
    $b = (int)$_GET['w' . $n];
    $h = (int)$_GET['h' . $n];
    $faktor = min(1, ($hd ? 2 * $b : $b) / imagesx($bild), ($hd ? 2 * $h : $h) / imagesy($bild));
    $klein = imagecreatetruecolor(max(1, (int)round(imagesx($bild) * $faktor)), max(1, (int)round(imagesy($bild) * $faktor)));
    imagealphablending($klein, false);
    imagesavealpha($klein, true);
    imagecopyresampled($klein, $bild, 0, 0, 0, 0, imagesx($klein), imagesy($klein), imagesx($bild), imagesy($bild));
    $ziel = $shopRoot . '/media/image/thumbnail/' . $unterordner . pathinfo($datei, PATHINFO_FILENAME) . '_' . $b . 'x' . $h . ($hd ? '@2x' : '') . '.' . $endung;
    @mkdir(dirname($ziel), 0775, true);
    if ($format === 'png') {
        $ok = imagepng($klein, $ziel, 9);
    } elseif ($format === 'gif') {
        $ok = imagegif($klein, $ziel);
    } else {
        $ok = imagejpeg($klein, $ziel, $qualitaet);
    }
    if (!$ok) {
        die('Fehler beim Schreiben: ' . $ziel);
    }
    if (!empty($_GET['maxdiag'])) {
        $meldung .= 'erzeugt: ' . substr($ziel, strlen($shopRoot) + 1) . '<BR>';
    }
}
echo $meldung . 'success';
