#!/usr/bin/perl
# Stand-in for wordhtm2glossaryxml.pl, the converter that the w2moodle window runs:
# turns a glossary table that Word saved as a web page into a Moodle glossary XML file beside it.
use v5.36;
use Encode qw(decode);
use File::Basename qw(fileparse);
use HTML::TreeBuilder;

my $input = shift or die "Usage: $0 glossary.htm\n";
open my $in, '<:raw', $input or die "Cannot read $input: $!\n";
my $page = do { local $/; <$in> };
close $in;
my ($charset) = $page =~ /<meta[^>]*charset=["']?([\w-]+)/i;
my $tree = HTML::TreeBuilder->new_from_content(decode($charset || 'UTF-8', $page));

sub xml ($text) {
    $text =~ s/\s+/ /g;
    $text =~ s/^ | $//g;
    $text =~ s/&/&amp;/g;
    $text =~ s/</&lt;/g;
    $text =~ s/>/&gt;/g;
    return $text;
}

my ($name, $dir) = fileparse($input, qr/\.[^.]*$/);
open my $out, '>:encoding(UTF-8)', "$dir$name.xml" or die "Cannot write $dir$name.xml: $!\n";
print $out qq{<?xml version="1.0" encoding="UTF-8"?>\n<GLOSSARY><INFO><NAME>}, xml(decode('UTF-8', $name)), "</NAME><ENTRIES>\n";
for my $row ($tree->look_down(_tag => 'tr')) {
    my ($concept, $definition) = map { xml($_->as_text) } $row->look_down(_tag => 'td');
    next unless length($concept // '') && length($definition // '');
    print $out "<ENTRY><CONCEPT>$concept</CONCEPT><DEFINITION>$definition</DEFINITION><FORMAT>1</FORMAT>",
        "<USEDYNALINK>0</USEDYNALINK><CASESENSITIVE>0</CASESENSITIVE><FULLMATCH>0</FULLMATCH><TEACHERENTRY>1</TEACHERENTRY></ENTRY>\n";
}
print $out "</ENTRIES></INFO></GLOSSARY>\n";
